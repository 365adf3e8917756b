' Copies one result row of a SQL Server Compact query into the in-memory consultation record,
' inside the partial ConsultationDataAdapter class. ScanLoadConsultation first sets Gx_mode to
' Select. Only when cmConsultationSelect4 reports a row does it set RcdFound25 to 1 and copy 277
' columns, by fixed ordinal, into named fields of rowConsultation. Data moves one way only: from
' ConsultationSelect4, through type-specific getters on dsDefault.Db, into rowConsultation, and
' nothing is written back to the source. The method neither opens nor advances the result, so
' whatever executes and positions cmConsultationSelect4 has to run before it.
Imports Deklarit.Data
Imports MPLicense.ActiveModules
Imports System.Data.SqlServerCe
Namespace MPBF.SQLCE
    Partial Public Class ConsultationDataAdapter
        Implements System.Data.IDataAdapter, _
        IConsultationDataAdapter

#Region " Methods "


        ''' <summary>
        ''' Copies the current row of ConsultationSelect4 into rowConsultation, one field per
        ''' column, reading each column by ordinal. Each read uses a getter that matches the
        ''' column's type: boolean, decimal, GUID or string. A column that is moved must therefore
        ''' keep both its new ordinal and a getter of the matching type. Field names are passed as
        ''' strings, so a misspelt or renamed field is not caught at compile time and only shows up
        ''' when this method runs.
        ''' </summary>
        Private Sub ScanLoadConsultation()
            ' The mode is set to Select before the row check, so it holds whether or not a row is
            ' found.
            Gx_mode = StatementType.Select
            ' Only the current row is read; nothing here moves on to a following row. When there
            ' is no row, rowConsultation is left exactly as it was and none of its fields are
            ' touched.
            If cmConsultationSelect4.HasMoreRows Then
                ' Set to 1 only when a row is found. This method never sets it back to 0, so on an
                ' empty result it keeps whatever value it had before the call.
                RcdFound25 = 1
                ' The select returns its columns in a fixed order that does not follow the field
                ' numbers. It opens with CBool120 to CBool140 at ordinals 0 to 20, so ordinal = N
                ' - 120; CBool130, for example, reads ordinal 10. Ordinals are positional, so the
                ' column list of ConsultationSelect4 and these indexes must always be changed
                ' together.
                rowConsultation.Item("CBool120") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 0)
                ' CBool121 is second in the opening run: 121 - 120 = 1. Only the ordinal argument
                ' decides which column a field receives. An index mistyped in a single statement
                ' therefore moves just that field onto another column, and gives no error as long
                ' as the column types still match.
                rowConsultation.Item("CBool121") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 1)
                rowConsultation.Item("CBool122") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 2)
                rowConsultation.Item("CBool123") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 3)
                ' CBool124 reads ordinal 4. RcdFound25 is already 1 before the first read. If any
                ' getter below throws, the fields assigned above it keep their new values and the
                ' later ones keep their old values, because no step in this method restores them.
                rowConsultation.Item("CBool124") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 4)
                rowConsultation.Item("CBool125") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 5)
                rowConsultation.Item("CBool126") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 6)
                rowConsultation.Item("CBool127") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 7)
                ' CBool128 reads ordinal 8, again 128 - 120. The difference between ordinal and
                ' field number is the same for every statement in a run. Checking that difference
                ' is a quick way to find an index that was edited by mistake.
                rowConsultation.Item("CBool128") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 8)
                rowConsultation.Item("CBool129") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 9)
                rowConsultation.Item("CBool130") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 10)
                rowConsultation.Item("CBool131") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 11)
                rowConsultation.Item("CBool132") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 12)
                ' CBool133 reads 13. The string passed to Item must name a field that exists in
                ' rowConsultation. A field dropped from the row would make this statement fail
                ' even though the column is still returned at its ordinal.
                rowConsultation.Item("CBool133") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 13)
                rowConsultation.Item("CBool134") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 14)
                rowConsultation.Item("CBool135") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 15)
                rowConsultation.Item("CBool136") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 16)
                rowConsultation.Item("CBool137") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 17)
                rowConsultation.Item("CBool138") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 18)
                rowConsultation.Item("CBool139") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 19)
                ' CBool140 ends the first run at ordinal 20: 140 - 120 + 1 = 21 fields. Ordinal 21
                ' switches to the decimal getter, so the select's last boolean column in this run
                ' has to sit exactly at 20.
                rowConsultation.Item("CBool140") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 20)
                ' CNumeric16 to CNumeric70 follow at ordinals 21 to 75, 55 columns in all, so
                ' ordinal = N + 5. CNumeric16 reads 21 and CNumeric70 reads 75.
                rowConsultation.Item("CNumeric16") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 21)
                ' CNumeric17 reads 22, which is 17 + 5. The offset jumps from -120 to +5 because
                ' the numeric run begins right after ordinal 20, while its field numbers start
                ' again at 16: 21 - 16 = 5.
                rowConsultation.Item("CNumeric17") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 22)
                rowConsultation.Item("CNumeric18") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 23)
                rowConsultation.Item("CNumeric19") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 24)
                rowConsultation.Item("CNumeric20") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 25)
                rowConsultation.Item("CNumeric21") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 26)
                rowConsultation.Item("CNumeric22") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 27)
                ' CNumeric23 reads 28 = 23 + 5. Every field in this run uses the decimal getter,
                ' whatever the scale or precision of its column.
                rowConsultation.Item("CNumeric23") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 28)
                rowConsultation.Item("CNumeric24") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 29)
                rowConsultation.Item("CNumeric25") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 30)
                rowConsultation.Item("CNumeric26") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 31)
                rowConsultation.Item("CNumeric27") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 32)
                rowConsultation.Item("CNumeric28") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 33)
                rowConsultation.Item("CNumeric29") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 34)
                rowConsultation.Item("CNumeric30") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 35)
                rowConsultation.Item("CNumeric31") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 36)
                rowConsultation.Item("CNumeric32") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 37)
                rowConsultation.Item("CNumeric33") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 38)
                rowConsultation.Item("CNumeric34") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 39)
                rowConsultation.Item("CNumeric35") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 40)
                ' CNumeric36 reads 41. Adding a column to the select anywhere before ordinal 41
                ' would push this field and every one after it up by one, so each index from that
                ' point to 276 would have to change in the same edit.
                rowConsultation.Item("CNumeric36") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 41)
                rowConsultation.Item("CNumeric37") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 42)
                rowConsultation.Item("CNumeric38") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 43)
                rowConsultation.Item("CNumeric39") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 44)
                rowConsultation.Item("CNumeric40") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 45)
                rowConsultation.Item("CNumeric41") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 46)
                rowConsultation.Item("CNumeric42") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 47)
                rowConsultation.Item("CNumeric43") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 48)
                rowConsultation.Item("CNumeric44") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 49)
                rowConsultation.Item("CNumeric45") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 50)
                rowConsultation.Item("CNumeric46") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 51)
                rowConsultation.Item("CNumeric47") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 52)
                rowConsultation.Item("CNumeric48") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 53)
                rowConsultation.Item("CNumeric49") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 54)
                rowConsultation.Item("CNumeric50") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 55)
                ' CNumeric51 reads 56 = 51 + 5, about two thirds of the way through the 55-column
                ' run that ends at 75.
                rowConsultation.Item("CNumeric51") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 56)
                rowConsultation.Item("CNumeric52") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 57)
                rowConsultation.Item("CNumeric53") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 58)
                rowConsultation.Item("CNumeric54") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 59)
                rowConsultation.Item("CNumeric55") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 60)
                rowConsultation.Item("CNumeric56") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 61)
                rowConsultation.Item("CNumeric57") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 62)
                rowConsultation.Item("CNumeric58") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 63)
                rowConsultation.Item("CNumeric59") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 64)
                rowConsultation.Item("CNumeric60") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 65)
                rowConsultation.Item("CNumeric61") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 66)
                rowConsultation.Item("CNumeric62") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 67)
                rowConsultation.Item("CNumeric63") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 68)
                rowConsultation.Item("CNumeric64") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 69)
                rowConsultation.Item("CNumeric65") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 70)
                ' CNumeric66 reads 71. To locate any field in this run, add 5 to its number:
                ' CNumeric40, for example, is at 45.
                rowConsultation.Item("CNumeric66") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 71)
                rowConsultation.Item("CNumeric67") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 72)
                rowConsultation.Item("CNumeric68") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 73)
                rowConsultation.Item("CNumeric69") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 74)
                ' CNumeric70 closes the run at 75 = 70 + 5. Ordinal 76 belongs to the GUID that
                ' follows, so a column appended to this numeric run would push AppointmentGUID and
                ' everything after it.
                rowConsultation.Item("CNumeric70") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 75)
                ' AppointmentGUID is read from ordinal 76, between CNumeric70 and CBool20, not at
                ' the start of the row. Every later read depends on this one column staying where
                ' it is. Removing it would move each following ordinal down by one, from CBool20
                ' at 77 through CBool19 at 276, and each typed getter would then read its
                ' neighbour's column.
                rowConsultation.Item("AppointmentGUID") = dsDefault.Db.GetGuidNE(ConsultationSelect4, 76)
                ' CBool20 to CBool119 take ordinals 77 to 176, 100 columns in all, so ordinal = N
                ' + 57. CBool20 reads 77 and CBool119 reads 176.
                rowConsultation.Item("CBool20") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 77)
                ' CBool21 reads 78, which is 21 + 57. The offset comes from the 77 columns already
                ' used (21 booleans + 55 decimals + 1 GUID) minus this run's first field number
                ' 20: 77 - 20 = 57.
                rowConsultation.Item("CBool21") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 78)
                rowConsultation.Item("CBool22") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 79)
                rowConsultation.Item("CBool23") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 80)
                rowConsultation.Item("CBool24") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 81)
                rowConsultation.Item("CBool25") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 82)
                rowConsultation.Item("CBool26") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 83)
                rowConsultation.Item("CBool27") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 84)
                rowConsultation.Item("CBool28") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 85)
                rowConsultation.Item("CBool29") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 86)
                rowConsultation.Item("CBool30") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 87)
                rowConsultation.Item("CBool31") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 88)
                ' CBool32 reads 89 = 32 + 57. The booleans are numbered 20 to 119 here without
                ' gaps, so the field number alone gives the ordinal once the run is known.
                rowConsultation.Item("CBool32") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 89)
                rowConsultation.Item("CBool33") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 90)
                rowConsultation.Item("CBool34") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 91)
                rowConsultation.Item("CBool35") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 92)
                rowConsultation.Item("CBool36") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 93)
                rowConsultation.Item("CBool37") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 94)
                rowConsultation.Item("CBool38") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 95)
                rowConsultation.Item("CBool39") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 96)
                rowConsultation.Item("CBool40") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 97)
                rowConsultation.Item("CBool41") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 98)
                rowConsultation.Item("CBool42") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 99)
                ' CBool43 reads ordinal 100, which is 43 + 57. The ordinal reaching three digits
                ' changes nothing in the formula.
                rowConsultation.Item("CBool43") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 100)
                rowConsultation.Item("CBool44") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 101)
                rowConsultation.Item("CBool45") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 102)
                rowConsultation.Item("CBool46") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 103)
                rowConsultation.Item("CBool47") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 104)
                rowConsultation.Item("CBool48") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 105)
                rowConsultation.Item("CBool49") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 106)
                rowConsultation.Item("CBool50") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 107)
                rowConsultation.Item("CBool51") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 108)
                rowConsultation.Item("CBool52") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 109)
                rowConsultation.Item("CBool53") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 110)
                rowConsultation.Item("CBool54") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 111)
                rowConsultation.Item("CBool55") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 112)
                rowConsultation.Item("CBool56") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 113)
                ' CBool57 reads 114. A field removed from the middle of this run would have to be
                ' removed from the select too, and every later index lowered by one. Otherwise
                ' each later getter reads the column one place to its right.
                rowConsultation.Item("CBool57") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 114)
                rowConsultation.Item("CBool58") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 115)
                rowConsultation.Item("CBool59") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 116)
                rowConsultation.Item("CBool60") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 117)
                rowConsultation.Item("CBool61") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 118)
                rowConsultation.Item("CBool62") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 119)
                rowConsultation.Item("CBool63") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 120)
                rowConsultation.Item("CBool64") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 121)
                rowConsultation.Item("CBool65") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 122)
                rowConsultation.Item("CBool66") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 123)
                rowConsultation.Item("CBool67") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 124)
                rowConsultation.Item("CBool68") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 125)
                rowConsultation.Item("CBool69") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 126)
                ' CBool70 reads 127 = 70 + 57, halfway through the 100-column block that runs from
                ' 77 to 176.
                rowConsultation.Item("CBool70") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 127)
                rowConsultation.Item("CBool71") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 128)
                rowConsultation.Item("CBool72") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 129)
                rowConsultation.Item("CBool73") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 130)
                rowConsultation.Item("CBool74") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 131)
                rowConsultation.Item("CBool75") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 132)
                rowConsultation.Item("CBool76") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 133)
                rowConsultation.Item("CBool77") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 134)
                rowConsultation.Item("CBool78") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 135)
                rowConsultation.Item("CBool79") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 136)
                rowConsultation.Item("CBool80") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 137)
                rowConsultation.Item("CBool81") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 138)
                ' CBool82 reads 139. To find a field here, add 57 to its number: CBool105, for
                ' example, is at 162.
                rowConsultation.Item("CBool82") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 139)
                rowConsultation.Item("CBool83") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 140)
                rowConsultation.Item("CBool84") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 141)
                rowConsultation.Item("CBool85") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 142)
                rowConsultation.Item("CBool86") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 143)
                rowConsultation.Item("CBool87") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 144)
                rowConsultation.Item("CBool88") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 145)
                rowConsultation.Item("CBool89") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 146)
                rowConsultation.Item("CBool90") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 147)
                rowConsultation.Item("CBool91") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 148)
                rowConsultation.Item("CBool92") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 149)
                rowConsultation.Item("CBool93") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 150)
                rowConsultation.Item("CBool94") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 151)
                rowConsultation.Item("CBool95") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 152)
                rowConsultation.Item("CBool96") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 153)
                rowConsultation.Item("CBool97") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 154)
                rowConsultation.Item("CBool98") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 155)
                rowConsultation.Item("CBool99") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 156)
                ' CBool100 reads 157 = 100 + 57. The field name gains a digit but the offset stays
                ' the same.
                rowConsultation.Item("CBool100") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 157)
                rowConsultation.Item("CBool101") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 158)
                rowConsultation.Item("CBool102") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 159)
                rowConsultation.Item("CBool103") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 160)
                rowConsultation.Item("CBool104") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 161)
                rowConsultation.Item("CBool105") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 162)
                rowConsultation.Item("CBool106") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 163)
                rowConsultation.Item("CBool107") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 164)
                rowConsultation.Item("CBool108") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 165)
                rowConsultation.Item("CBool109") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 166)
                ' CBool110 reads 167. Only nine fields remain in this run after it, up to ordinal
                ' 176.
                rowConsultation.Item("CBool110") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 167)
                rowConsultation.Item("CBool111") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 168)
                rowConsultation.Item("CBool112") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 169)
                rowConsultation.Item("CBool113") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 170)
                rowConsultation.Item("CBool114") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 171)
                rowConsultation.Item("CBool115") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 172)
                rowConsultation.Item("CBool116") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 173)
                rowConsultation.Item("CBool117") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 174)
                rowConsultation.Item("CBool118") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 175)
                ' CBool119 ends the run at 176 = 119 + 57. Its field number is one below
                ' CBool120's, yet CBool120 sits at ordinal 0. The booleans 20 to 140 are numbered
                ' without a break but lie in two places in the row.
                rowConsultation.Item("CBool119") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 176)
                ' ConsultationGUID is read from ordinal 177, in the middle of the list rather than
                ' first. The CBool block before it fills ordinals 77 to 176, so that block must
                ' stay at exactly 100 columns for this ordinal to stay right.
                rowConsultation.Item("ConsultationGUID") = dsDefault.Db.GetGuidNE(ConsultationSelect4, 177)
                ' CNumeric1 to CNumeric15 take ordinals 178 to 192, so ordinal = N + 177;
                ' CNumeric1 reads 178 and CNumeric15 reads 192. In this row the low-numbered
                ' numeric fields come after the high-numbered ones. Their position cannot be
                ' inferred from the field number alone.
                rowConsultation.Item("CNumeric1") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 178)
                ' CNumeric2 reads 179, which is 2 + 177. The offset 177 is the 178 columns read so
                ' far (21 + 55 + 1 + 100 + 1) minus the first field number 1.
                rowConsultation.Item("CNumeric2") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 179)
                rowConsultation.Item("CNumeric3") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 180)
                rowConsultation.Item("CNumeric4") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 181)
                rowConsultation.Item("CNumeric5") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 182)
                rowConsultation.Item("CNumeric6") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 183)
                rowConsultation.Item("CNumeric7") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 184)
                rowConsultation.Item("CNumeric8") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 185)
                rowConsultation.Item("CNumeric9") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 186)
                ' CNumeric10 reads 187 = 10 + 177. A field in this run and one in the 16-to-70 run
                ' use different offsets, so the run must be known before any ordinal is worked
                ' out.
                rowConsultation.Item("CNumeric10") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 187)
                rowConsultation.Item("CNumeric11") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 188)
                rowConsultation.Item("CNumeric12") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 189)
                rowConsultation.Item("CNumeric13") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 190)
                rowConsultation.Item("CNumeric14") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 191)
                ' CNumeric15 at 192 is the last decimal read in the method. CNumeric1 to
                ' CNumeric70 therefore sit in two ranges, 178 to 192 and 21 to 75.
                rowConsultation.Item("CNumeric15") = dsDefault.Db.GetDecimalNE(ConsultationSelect4, 192)
                ' CText1 to CText20 take ordinals 193 to 212, so ordinal = N + 192; CText20 reads
                ' 212. The remaining text fields continue after the CBool1 to CBool10 block, not
                ' straight after this one.
                rowConsultation.Item("CText1") = dsDefault.Db.GetStringNE(ConsultationSelect4, 193)
                ' CText2 reads 194 = 2 + 192. From here on the getter is the string one. If this
                ' run began one place too early or too late, its first or last getter would point
                ' at a column of another type.
                rowConsultation.Item("CText2") = dsDefault.Db.GetStringNE(ConsultationSelect4, 194)
                rowConsultation.Item("CText3") = dsDefault.Db.GetStringNE(ConsultationSelect4, 195)
                rowConsultation.Item("CText4") = dsDefault.Db.GetStringNE(ConsultationSelect4, 196)
                rowConsultation.Item("CText5") = dsDefault.Db.GetStringNE(ConsultationSelect4, 197)
                rowConsultation.Item("CText6") = dsDefault.Db.GetStringNE(ConsultationSelect4, 198)
                rowConsultation.Item("CText7") = dsDefault.Db.GetStringNE(ConsultationSelect4, 199)
                rowConsultation.Item("CText8") = dsDefault.Db.GetStringNE(ConsultationSelect4, 200)
                rowConsultation.Item("CText9") = dsDefault.Db.GetStringNE(ConsultationSelect4, 201)
                ' CText10 reads 202. The offset 192 is the 193 columns before this run minus the
                ' first field number 1.
                rowConsultation.Item("CText10") = dsDefault.Db.GetStringNE(ConsultationSelect4, 202)
                rowConsultation.Item("CText11") = dsDefault.Db.GetStringNE(ConsultationSelect4, 203)
                rowConsultation.Item("CText12") = dsDefault.Db.GetStringNE(ConsultationSelect4, 204)
                rowConsultation.Item("CText13") = dsDefault.Db.GetStringNE(ConsultationSelect4, 205)
                rowConsultation.Item("CText14") = dsDefault.Db.GetStringNE(ConsultationSelect4, 206)
                rowConsultation.Item("CText15") = dsDefault.Db.GetStringNE(ConsultationSelect4, 207)
                rowConsultation.Item("CText16") = dsDefault.Db.GetStringNE(ConsultationSelect4, 208)
                rowConsultation.Item("CText17") = dsDefault.Db.GetStringNE(ConsultationSelect4, 209)
                rowConsultation.Item("CText18") = dsDefault.Db.GetStringNE(ConsultationSelect4, 210)
                rowConsultation.Item("CText19") = dsDefault.Db.GetStringNE(ConsultationSelect4, 211)
                ' CText20 ends the first text run at 212. Ordinal 213 switches back to booleans,
                ' so CText21 sits at 223, ten columns later, and not at 213.
                rowConsultation.Item("CText20") = dsDefault.Db.GetStringNE(ConsultationSelect4, 212)
                ' CBool1 to CBool10 take ordinals 213 to 222, so ordinal = N + 212; CBool1 reads
                ' 213. The CBool fields are split over four separate ranges: 0 to 20, 77 to 176,
                ' 213 to 222 and 268 to 276. A new CBool column therefore cannot be added to one
                ' run without checking every index after it.
                rowConsultation.Item("CBool1") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 213)
                ' CBool2 reads 214 = 2 + 212. The offset 212 is the 213 columns before this run
                ' minus its first field number 1.
                rowConsultation.Item("CBool2") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 214)
                rowConsultation.Item("CBool3") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 215)
                rowConsultation.Item("CBool4") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 216)
                rowConsultation.Item("CBool5") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 217)
                ' CBool6 reads 218. These ten fields use the same boolean getter as the other
                ' three CBool runs, and only the offset tells them apart.
                rowConsultation.Item("CBool6") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 218)
                rowConsultation.Item("CBool7") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 219)
                rowConsultation.Item("CBool8") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 220)
                rowConsultation.Item("CBool9") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 221)
                ' CBool10 ends this run at 222 = 10 + 212. The boolean numbers go on at CBool11,
                ' but only at ordinal 268, after the 45 text columns that follow.
                rowConsultation.Item("CBool10") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 222)
                ' CText21 to CText65 take ordinals 223 to 267, 45 columns in all, so ordinal = N +
                ' 202. CText21 reads 223 and CText65 reads 267.
                rowConsultation.Item("CText21") = dsDefault.Db.GetStringNE(ConsultationSelect4, 223)
                ' CText22 reads 224 = 22 + 202. The offset 202 is the 223 columns before this run
                ' minus its first field number 21. It is larger than the first text run's 192 by
                ' exactly the 10 CBool columns between them.
                rowConsultation.Item("CText22") = dsDefault.Db.GetStringNE(ConsultationSelect4, 224)
                rowConsultation.Item("CText23") = dsDefault.Db.GetStringNE(ConsultationSelect4, 225)
                rowConsultation.Item("CText24") = dsDefault.Db.GetStringNE(ConsultationSelect4, 226)
                rowConsultation.Item("CText25") = dsDefault.Db.GetStringNE(ConsultationSelect4, 227)
                rowConsultation.Item("CText26") = dsDefault.Db.GetStringNE(ConsultationSelect4, 228)
                rowConsultation.Item("CText27") = dsDefault.Db.GetStringNE(ConsultationSelect4, 229)
                rowConsultation.Item("CText28") = dsDefault.Db.GetStringNE(ConsultationSelect4, 230)
                rowConsultation.Item("CText29") = dsDefault.Db.GetStringNE(ConsultationSelect4, 231)
                rowConsultation.Item("CText30") = dsDefault.Db.GetStringNE(ConsultationSelect4, 232)
                ' CText31 reads 233. To find any field in this run, add 202 to its number:
                ' CText50, for example, is at 252.
                rowConsultation.Item("CText31") = dsDefault.Db.GetStringNE(ConsultationSelect4, 233)
                rowConsultation.Item("CText32") = dsDefault.Db.GetStringNE(ConsultationSelect4, 234)
                rowConsultation.Item("CText33") = dsDefault.Db.GetStringNE(ConsultationSelect4, 235)
                rowConsultation.Item("CText34") = dsDefault.Db.GetStringNE(ConsultationSelect4, 236)
                rowConsultation.Item("CText35") = dsDefault.Db.GetStringNE(ConsultationSelect4, 237)
                rowConsultation.Item("CText36") = dsDefault.Db.GetStringNE(ConsultationSelect4, 238)
                rowConsultation.Item("CText37") = dsDefault.Db.GetStringNE(ConsultationSelect4, 239)
                rowConsultation.Item("CText38") = dsDefault.Db.GetStringNE(ConsultationSelect4, 240)
                rowConsultation.Item("CText39") = dsDefault.Db.GetStringNE(ConsultationSelect4, 241)
                rowConsultation.Item("CText40") = dsDefault.Db.GetStringNE(ConsultationSelect4, 242)
                ' CText41 reads 243 = 41 + 202, about halfway through the 45 text columns from 223
                ' to 267.
                rowConsultation.Item("CText41") = dsDefault.Db.GetStringNE(ConsultationSelect4, 243)
                rowConsultation.Item("CText42") = dsDefault.Db.GetStringNE(ConsultationSelect4, 244)
                rowConsultation.Item("CText43") = dsDefault.Db.GetStringNE(ConsultationSelect4, 245)
                rowConsultation.Item("CText44") = dsDefault.Db.GetStringNE(ConsultationSelect4, 246)
                rowConsultation.Item("CText45") = dsDefault.Db.GetStringNE(ConsultationSelect4, 247)
                rowConsultation.Item("CText46") = dsDefault.Db.GetStringNE(ConsultationSelect4, 248)
                rowConsultation.Item("CText47") = dsDefault.Db.GetStringNE(ConsultationSelect4, 249)
                rowConsultation.Item("CText48") = dsDefault.Db.GetStringNE(ConsultationSelect4, 250)
                rowConsultation.Item("CText49") = dsDefault.Db.GetStringNE(ConsultationSelect4, 251)
                rowConsultation.Item("CText50") = dsDefault.Db.GetStringNE(ConsultationSelect4, 252)
                ' CText51 reads 253. A column inserted anywhere in this run would move every later
                ' text field and all nine closing booleans up by one.
                rowConsultation.Item("CText51") = dsDefault.Db.GetStringNE(ConsultationSelect4, 253)
                rowConsultation.Item("CText52") = dsDefault.Db.GetStringNE(ConsultationSelect4, 254)
                rowConsultation.Item("CText53") = dsDefault.Db.GetStringNE(ConsultationSelect4, 255)
                rowConsultation.Item("CText54") = dsDefault.Db.GetStringNE(ConsultationSelect4, 256)
                rowConsultation.Item("CText55") = dsDefault.Db.GetStringNE(ConsultationSelect4, 257)
                rowConsultation.Item("CText56") = dsDefault.Db.GetStringNE(ConsultationSelect4, 258)
                rowConsultation.Item("CText57") = dsDefault.Db.GetStringNE(ConsultationSelect4, 259)
                rowConsultation.Item("CText58") = dsDefault.Db.GetStringNE(ConsultationSelect4, 260)
                rowConsultation.Item("CText59") = dsDefault.Db.GetStringNE(ConsultationSelect4, 261)
                rowConsultation.Item("CText60") = dsDefault.Db.GetStringNE(ConsultationSelect4, 262)
                ' CText61 reads 263 = 61 + 202. Four more text fields follow before the last
                ' boolean run.
                rowConsultation.Item("CText61") = dsDefault.Db.GetStringNE(ConsultationSelect4, 263)
                rowConsultation.Item("CText62") = dsDefault.Db.GetStringNE(ConsultationSelect4, 264)
                rowConsultation.Item("CText63") = dsDefault.Db.GetStringNE(ConsultationSelect4, 265)
                rowConsultation.Item("CText64") = dsDefault.Db.GetStringNE(ConsultationSelect4, 266)
                ' CText65 ends the text fields at 267 = 65 + 202. The two text ranges, 193 to 212
                ' and 223 to 267, hold every string read in this method.
                rowConsultation.Item("CText65") = dsDefault.Db.GetStringNE(ConsultationSelect4, 267)
                ' CBool11 to CBool19 close the row at ordinals 268 to 276, so ordinal = N + 257;
                ' CBool19 reads 276. Since 276 is the highest ordinal read, the select must return
                ' at least 277 columns. That is 140 CBool, 70 CNumeric, 65 CText and the two
                ' GUIDs: 140 + 70 + 65 + 2 = 277.
                rowConsultation.Item("CBool11") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 268)
                ' CBool12 reads 269, which is 12 + 257. The offset 257 is the 268 columns before
                ' this run minus its first field number 11.
                rowConsultation.Item("CBool12") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 269)
                rowConsultation.Item("CBool13") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 270)
                rowConsultation.Item("CBool14") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 271)
                rowConsultation.Item("CBool15") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 272)
                rowConsultation.Item("CBool16") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 273)
                ' CBool17 reads 274 = 17 + 257. Only two reads remain, so a select that returned
                ' fewer than 275 columns would already fail here.
                rowConsultation.Item("CBool17") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 274)
                rowConsultation.Item("CBool18") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 275)
                ' CBool19 is the final read, at 276 = 19 + 257. This run holds just nine fields,
                ' CBool11 to CBool19, because CBool10 and CBool20 already belong to the runs at
                ' 213 to 222 and 77 to 176.
                rowConsultation.Item("CBool19") = dsDefault.Db.GetBooleanNE(ConsultationSelect4, 276)
            End If
        End Sub

#End Region
    End Class
End Namespace
