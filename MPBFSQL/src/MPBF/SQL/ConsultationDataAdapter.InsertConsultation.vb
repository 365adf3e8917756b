' Inserts the adapter's current rowConsultation into the Consultation table as one new row, then
' tells the rest of the adapter that the insert took place. Control runs straight down one private
' method with no loops. Two row-level calls prepare the row. A command is then taken from
' connDefault and, if it has no parameters yet, given them from dsDefault. All 277 values are
' copied from rowConsultation by position, the statement runs, its duplicate-key and foreign-key
' flags are tested, and logging, the Updated event and EndLevelConsultation follow. Option Strict
' Off allows implicit narrowing conversions and late binding in this file, so a type mismatch in a
' value read from the row shows up only when that line runs.
Option Strict Off
Imports Deklarit.Data
Imports Deklarit.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports vellaLix.Utils
Namespace MPBF.SQL
Partial Public Class ConsultationDataAdapter
    Implements System.Data.IDataAdapter, IConsultationDataAdapter


    ''' <summary>
    ''' Writes the current rowConsultation as one new row in the Consultation table. The steps run
    ''' in a fixed order: the two calls before the insert, command setup, binding of 277 values,
    ''' execution, error checks, logging, the Updated event and finally EndLevelConsultation. An
    ''' exception at any step skips every later step.
    ''' </summary>
    Private Sub InsertConsultation()
        ' This runs before the command is built, so anything it throws stops the method before
        ' anything is sent to the database.
        CheckExtendedTableConsultation()
        ' Every value is read from rowConsultation after this call and the one above, so any
        ' change they make to the row is what gets inserted. Moving either call below the binding
        ' would insert the row as it was before them.
        AfterConfirmConsultation()

        ' The column list is not grouped by kind. It runs ConsultationGUID, CNumeric1-15,
        ' CText1-20, CBool1-10, CText21-65, CBool11-140, CNumeric16-70 and then AppointmentGUID,
        ' which is 277 columns in all (1 + 15 + 20 + 10 + 45 + 130 + 55 + 1). Four lists follow
        ' this same order: the VALUES list, the Parameters.Add calls below and the indexes given
        ' to the SetParameter calls. A column added, removed or moved here has to change in all
        ' four at the same position. Otherwise every value after that point is bound to the wrong
        ' parameter. Every value reaches the statement through a named parameter, and none is
        ' joined into this text.
        Dim cmdInsert As ReadWriteCommand = Me.connDefault.GetCommand( _
              " INSERT INTO [Consultation] ([ConsultationGUID], [CNumeric1], [CNumeric2]" & _
              ", [CNumeric3], [CNumeric4], [CNumeric5], [CNumeric6], [CNumeric7], [CNumeric8]" & _
              ", [CNumeric9], [CNumeric10], [CNumeric11], [CNumeric12], [CNumeric13], [CNumeric14]" & _
              ", [CNumeric15], [CText1], [CText2], [CText3], [CText4], [CText5], [CText6], [CText7]" & _
              ", [CText8], [CText9], [CText10], [CText11], [CText12], [CText13], [CText14]" & _
              ", [CText15], [CText16], [CText17], [CText18], [CText19], [CText20], [CBool1]" & _
              ", [CBool2], [CBool3], [CBool4], [CBool5], [CBool6], [CBool7], [CBool8], [CBool9]" & _
              ", [CBool10], [CText21], [CText22], [CText23], [CText24], [CText25], [CText26]" & _
              ", [CText27], [CText28], [CText29], [CText30], [CText31], [CText32], [CText33]" & _
              ", [CText34], [CText35], [CText36], [CText37], [CText38], [CText39], [CText40]" & _
              ", [CText41], [CText42], [CText43], [CText44], [CText45], [CText46], [CText47]" & _
              ", [CText48], [CText49], [CText50], [CText51], [CText52], [CText53], [CText54]" & _
              ", [CText55], [CText56], [CText57], [CText58], [CText59], [CText60], [CText61]" & _
              ", [CText62], [CText63], [CText64], [CText65], [CBool11], [CBool12], [CBool13]" & _
              ", [CBool14], [CBool15], [CBool16], [CBool17], [CBool18], [CBool19], [CBool20]" & _
              ", [CBool21], [CBool22], [CBool23], [CBool24], [CBool25], [CBool26], [CBool27]" & _
              ", [CBool28], [CBool29], [CBool30], [CBool31], [CBool32], [CBool33], [CBool34]" & _
              ", [CBool35], [CBool36], [CBool37], [CBool38], [CBool39], [CBool40], [CBool41]" & _
              ", [CBool42], [CBool43], [CBool44], [CBool45], [CBool46], [CBool47], [CBool48]" & _
              ", [CBool49], [CBool50], [CBool51], [CBool52], [CBool53], [CBool54], [CBool55]" & _
              ", [CBool56], [CBool57], [CBool58], [CBool59], [CBool60], [CBool61], [CBool62]" & _
              ", [CBool63], [CBool64], [CBool65], [CBool66], [CBool67], [CBool68], [CBool69]" & _
              ", [CBool70], [CBool71], [CBool72], [CBool73], [CBool74], [CBool75], [CBool76]" & _
              ", [CBool77], [CBool78],  [CBool79], [CBool80], [CBool81], [CBool82], [CBool83]" & _
              ", [CBool84], [CBool85], [CBool86], [CBool87], [CBool88], [CBool89], [CBool90]" & _
              ", [CBool91], [CBool92], [CBool93], [CBool94], [CBool95], [CBool96], [CBool97]" & _
              ", [CBool98], [CBool99], [CBool100], [CBool101], [CBool102], [CBool103]" & _
              ", [CBool104], [CBool105], [CBool106], [CBool107], [CBool108], [CBool109]" & _
              ", [CBool110], [CBool111], [CBool112], [CBool113], [CBool114], [CBool115]" & _
              ", [CBool116], [CBool117], [CBool118], [CBool119], [CBool120], [CBool121]" & _
              ", [CBool122], [CBool123], [CBool124], [CBool125], [CBool126], [CBool127]" & _
              ", [CBool128], [CBool129], [CBool130], [CBool131], [CBool132], [CBool133]" & _
              ", [CBool134], [CBool135], [CBool136], [CBool137], [CBool138], [CBool139]" & _
              ", [CBool140], [CNumeric16], [CNumeric17], [CNumeric18], [CNumeric19]" & _
              ", [CNumeric20], [CNumeric21], [CNumeric22], [CNumeric23], [CNumeric24]" & _
              ", [CNumeric25], [CNumeric26], [CNumeric27], [CNumeric28], [CNumeric29]" & _
              ", [CNumeric30], [CNumeric31], [CNumeric32], [CNumeric33], [CNumeric34]" & _
              ", [CNumeric35], [CNumeric36], [CNumeric37], [CNumeric38], [CNumeric39]" & _
              ", [CNumeric40], [CNumeric41], [CNumeric42], [CNumeric43], [CNumeric44]" & _
              ", [CNumeric45], [CNumeric46], [CNumeric47], [CNumeric48], [CNumeric49]" & _
              ", [CNumeric50], [CNumeric51], [CNumeric52], [CNumeric53], [CNumeric54]" & _
              ", [CNumeric55], [CNumeric56], [CNumeric57], [CNumeric58], [CNumeric59]" & _
              ", [CNumeric60], [CNumeric61], [CNumeric62], [CNumeric63], [CNumeric64]" & _
              ", [CNumeric65], [CNumeric66], [CNumeric67], [CNumeric68], [CNumeric69]" & _
              ", [CNumeric70], [AppointmentGUID]) VALUES (@ConsultationGUID, @CNumeric1, @CNumeric2" & _
              ", @CNumeric3, @CNumeric4, @CNumeric5, @CNumeric6, @CNumeric7, @CNumeric8, @CNumeric9" & _
              ", @CNumeric10, @CNumeric11, @CNumeric12, @CNumeric13, @CNumeric14, @CNumeric15" & _
              ", @CText1, @CText2, @CText3, @CText4, @CText5, @CText6, @CText7, @CText8, @CText9" & _
              ", @CText10, @CText11, @CText12, @CText13, @CText14, @CText15, @CText16, @CText17" & _
              ", @CText18, @CText19, @CText20, @CBool1, @CBool2, @CBool3, @CBool4, @CBool5" & _
              ", @CBool6, @CBool7, @CBool8, @CBool9, @CBool10, @CText21, @CText22, @CText23" & _
              ", @CText24, @CText25, @CText26, @CText27, @CText28, @CText29, @CText30, @CText31" & _
              ", @CText32, @CText33, @CText34, @CText35, @CText36, @CText37, @CText38, @CText39" & _
              ", @CText40, @CText41, @CText42, @CText43, @CText44, @CText45, @CText46, @CText47" & _
              ", @CText48, @CText49, @CText50, @CText51, @CText52, @CText53, @CText54, @CText55" & _
              ", @CText56, @CText57, @CText58, @CText59, @CText60, @CText61, @CText62, @CText63" & _
              ", @CText64, @CText65, @CBool11, @CBool12, @CBool13, @CBool14, @CBool15, @CBool16" & _
              ", @CBool17, @CBool18, @CBool19, @CBool20, @CBool21, @CBool22, @CBool23, @CBool24" & _
              ", @CBool25, @CBool26, @CBool27, @CBool28, @CBool29, @CBool30, @CBool31, @CBool32" & _
              ", @CBool33, @CBool34, @CBool35, @CBool36, @CBool37, @CBool38, @CBool39, @CBool40" & _
              ", @CBool41, @CBool42, @CBool43, @CBool44, @CBool45, @CBool46, @CBool47, @CBool48" & _
              ", @CBool49, @CBool50, @CBool51, @CBool52, @CBool53, @CBool54, @CBool55, @CBool56" & _
              ", @CBool57, @CBool58, @CBool59, @CBool60, @CBool61, @CBool62, @CBool63, @CBool64" & _
              ", @CBool65, @CBool66, @CBool67, @CBool68, @CBool69, @CBool70, @CBool71, @CBool72" & _
              ", @CBool73, @CBool74, @CBool75, @CBool76, @CBool77, @CBool78, @CBool79, @CBool80" & _
              ", @CBool81, @CBool82, @CBool83, @CBool84, @CBool85, @CBool86, @CBool87, @CBool88" & _
              ", @CBool89, @CBool90, @CBool91, @CBool92, @CBool93, @CBool94, @CBool95, @CBool96" & _
              ", @CBool97, @CBool98, @CBool99, @CBool100, @CBool101, @CBool102, @CBool103" & _
              ", @CBool104, @CBool105, @CBool106, @CBool107, @CBool108, @CBool109, @CBool110" & _
              ", @CBool111, @CBool112, @CBool113, @CBool114, @CBool115, @CBool116, @CBool117" & _
              ", @CBool118, @CBool119, @CBool120, @CBool121, @CBool122, @CBool123, @CBool124" & _
              ", @CBool125, @CBool126, @CBool127, @CBool128, @CBool129, @CBool130, @CBool131" & _
              ", @CBool132, @CBool133, @CBool134, @CBool135, @CBool136, @CBool137, @CBool138" & _
              ", @CBool139, @CBool140, @CNumeric16, @CNumeric17, @CNumeric18, @CNumeric19" & _
              ", @CNumeric20, @CNumeric21, @CNumeric22, @CNumeric23, @CNumeric24, @CNumeric25" & _
              ", @CNumeric26, @CNumeric27, @CNumeric28, @CNumeric29, @CNumeric30, @CNumeric31" & _
              ", @CNumeric32, @CNumeric33, @CNumeric34, @CNumeric35, @CNumeric36, @CNumeric37" & _
              ", @CNumeric38, @CNumeric39, @CNumeric40, @CNumeric41, @CNumeric42, @CNumeric43" & _
              ", @CNumeric44, @CNumeric45, @CNumeric46, @CNumeric47, @CNumeric48, @CNumeric49" & _
              ", @CNumeric50, @CNumeric51, @CNumeric52, @CNumeric53, @CNumeric54, @CNumeric55" & _
              ", @CNumeric56, @CNumeric57, @CNumeric58, @CNumeric59, @CNumeric60, @CNumeric61" & _
              ", @CNumeric62, @CNumeric63, @CNumeric64, @CNumeric65, @CNumeric66, @CNumeric67" & _
              ", @CNumeric68, @CNumeric69, @CNumeric70, @AppointmentGUID)", False)

        ' Parameters are created only when the command has none. If GetCommand returns a command
        ' that already carries parameters, this block is skipped and those parameters are reused
        ' as they are. A change to a name, a type or the order below therefore shows only on a
        ' command that starts with an empty collection. The order of the Add calls fixes each
        ' parameter's index: the first added is index 0 and the last, @AppointmentGUID, is index
        ' 276.
        If cmdInsert.IDbCommand.Parameters.Count = 0 Then

            ' Index 0 is bound with SetParameterGuid, which pairs with DbType.Guid.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@ConsultationGUID", DbType.Guid))
            ' CNumeric1-15 take indexes 1-15, so in this block the index equals the field number.
            ' DbType.Currency holds a fixed-point value with four decimal places, from
            ' -922,337,203,685,477.5808 to 922,337,203,685,477.5807. A value such as 1.23456 has a
            ' fifth decimal place this type cannot keep, and a value past either limit cannot be
            ' sent.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric1", DbType.Currency))
            ' CNumeric2 becomes index 2 because it is the third Add call. The name string has to
            ' match the placeholder @CNumeric2 in the VALUES text exactly, because the statement
            ' refers to each value by that name. The index used later only picks which parameter
            ' object receives the value.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric2", DbType.Currency))
            ' CNumeric3 is index 3 and the fourth column of the INSERT list. Throughout this
            ' statement the column number is the index plus one, because ConsultationGUID takes
            ' column one and index 0.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric3", DbType.Currency))
            ' CNumeric4 is index 4. The Add calls pass no index, so a parameter's position depends
            ' only on how many parameters were added before it.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric4", DbType.Currency))
            ' CNumeric5 is index 5, bound later by SetParameterNumeric(5, ...). Both the name and
            ' the DbType stay fixed for as long as the command keeps this parameter, because the
            ' block only runs on an empty collection.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric5", DbType.Currency))
            ' CNumeric6 is index 6. Changing the DbType given here changes only what this
            ' parameter sends. Nothing in this method changes the type of the column in the table.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric6", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric7", DbType.Currency))
            ' CNumeric8 is index 8. To drop a field, remove it from the column list, the VALUES
            ' list, this block and the binding block together. Removing it here alone would leave
            ' @CNumeric8 in the VALUES text with no parameter of that name, and would move every
            ' later index down by one.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric8", DbType.Currency))
            ' CNumeric9 is index 9, the tenth parameter added.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric9", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric10", DbType.Currency))
            ' CNumeric11 is index 11. If this call moved two lines up it would become index 10,
            ' and CNumeric10 would become index 11. The bindings for those two fields would then
            ' cross over. Both are Currency, so no error would show.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric11", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric12", DbType.Currency))
            ' CNumeric13 is index 13 and the fourteenth column.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric13", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric14", DbType.Currency))
            ' CNumeric15 ends the first Currency run at index 15, so 16 parameters (indexes 0-15)
            ' exist at this point. CNumeric16 is not next. It is added after all the Boolean
            ' fields, at index 221.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric15", DbType.Currency))
            ' CText1-20 take indexes 16-35. CText n is at n + 15, so CText20 is at 35.
            ' DbType.AnsiString sends non-Unicode text, so characters the database's code page
            ' cannot represent are not stored as typed.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText1", DbType.AnsiString))
            ' CText2 is index 17, from 2 + 15. The text run starts at 16 because ConsultationGUID
            ' and the fifteen numeric fields take indexes 0-15.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText2", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText3", DbType.AnsiString))
            ' CText4 is index 19 (4 + 15) and the twentieth column.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText4", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText5", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText6", DbType.AnsiString))
            ' CText7 is index 22 (7 + 15), so its value is bound by SetParameterString(22, ...).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText7", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText8", DbType.AnsiString))
            ' CText9 is index 24 (9 + 15).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText9", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText10", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText11", DbType.AnsiString))
            ' CText12 is index 27 (12 + 15). Text and numeric parameters differ here only in the
            ' DbType given. Further down they differ only in the setter used: SetParameterString
            ' at 27 rather than SetParameterNumeric.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText12", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText13", DbType.AnsiString))
            ' CText14 is index 29 (14 + 15).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText14", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText15", DbType.AnsiString))
            ' CText16 is index 31 (16 + 15). After an edit, compare one entry like this with its
            ' SetParameterString call below to see whether the two lists still line up.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText16", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText17", DbType.AnsiString))
            ' CText18 is index 33 (18 + 15).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText18", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText19", DbType.AnsiString))
            ' CText20 ends the first text run at index 35, so 36 parameters exist so far. A new
            ' text field added right after this line would push CBool1 from 36 to 37. It would
            ' also move each of the 241 parameters from index 36 to 276 up by one, and every one
            ' of their SetParameter indexes would have to change with them.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText20", DbType.AnsiString))
            ' CBool1-10 take indexes 36-45, with CBool n at n + 35. In every list here they sit
            ' between CText20 and CText21, not next to CBool11.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool1", DbType.Boolean))
            ' CBool2 is index 37 (2 + 35) and the thirty-eighth column.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool2", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool3", DbType.Boolean))
            ' CBool4 is index 39 (4 + 35).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool4", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool5", DbType.Boolean))
            ' CBool6 is index 41 (6 + 35). Only ten Boolean parameters come before the text fields
            ' resume, out of 140 Boolean parameters in the whole statement.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool6", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool7", DbType.Boolean))
            ' CBool8 is index 43 (8 + 35).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool8", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool9", DbType.Boolean))
            ' CBool10 ends the short Boolean run at index 45, so 46 parameters exist so far.
            ' CBool11 does not follow. It comes after CText65, at index 91.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool10", DbType.Boolean))
            ' The text fields resume here. CText21-65 take indexes 46-90: CText n is at n + 25, so
            ' CText21 is at 46 and CText65 is at 90. The offset differs from CText1-20 because
            ' CBool1-10 sit in between.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText21", DbType.AnsiString))
            ' CText22 is index 47 (22 + 25). The +25 offset is the +15 of the first text run plus
            ' the ten Boolean fields added between the two text runs.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText22", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText23", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText24", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText25", DbType.AnsiString))
            ' CText26 is index 51 (26 + 25).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText26", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText27", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText28", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText29", DbType.AnsiString))
            ' CText30 is index 55. As a check, 46 parameters came before CText21, and CText30 is
            ' the tenth field of this run, so it is at 46 + 9 = 55.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText30", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText31", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText32", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText33", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText34", DbType.AnsiString))
            ' CText35 is index 60 (35 + 25).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText35", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText36", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText37", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText38", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText39", DbType.AnsiString))
            ' CText40 is index 65 (40 + 25). After this call 66 parameters have been added.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText40", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText41", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText42", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText43", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText44", DbType.AnsiString))
            ' CText45 is index 70 (45 + 25).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText45", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText46", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText47", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText48", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText49", DbType.AnsiString))
            ' CText50 is index 75 (50 + 25), bound by SetParameterString(75, ...).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText50", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText51", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText52", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText53", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText54", DbType.AnsiString))
            ' CText55 is index 80 (55 + 25).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText55", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText56", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText57", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText58", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText59", DbType.AnsiString))
            ' CText60 is index 85 (60 + 25).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText60", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText61", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText62", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText63", DbType.AnsiString))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText64", DbType.AnsiString))
            ' CText65 is the last text parameter, at index 90. The statement has 65 text values in
            ' all: 20 in the first run and 45 in this one. After this call 91 parameters exist.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CText65", DbType.AnsiString))
            ' CBool11-140 take indexes 91-220, a run of 130 parameters. CBool n is at n + 80, so
            ' CBool11 is at 91 and CBool140 is at 220.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool11", DbType.Boolean))
            ' CBool12 is index 92 (12 + 80). The +80 offset is the 91 parameters already added
            ' minus 11, the field number of the first Boolean in this run.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool12", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool13", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool14", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool15", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool16", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool17", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool18", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool19", DbType.Boolean))
            ' CBool20 is index 100 (20 + 80). Above CNumeric15, field numbers and indexes never
            ' coincide, so an index cannot be read off a name without its run's offset.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool20", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool21", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool22", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool23", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool24", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool25", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool26", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool27", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool28", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool29", DbType.Boolean))
            ' CBool30 is index 110 (30 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool30", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool31", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool32", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool33", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool34", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool35", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool36", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool37", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool38", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool39", DbType.Boolean))
            ' CBool40 is index 120 (40 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool40", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool41", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool42", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool43", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool44", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool45", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool46", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool47", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool48", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool49", DbType.Boolean))
            ' CBool50 is index 130 (50 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool50", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool51", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool52", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool53", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool54", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool55", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool56", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool57", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool58", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool59", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool60", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool61", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool62", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool63", DbType.Boolean))
            ' CBool64 is index 144 (64 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool64", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool65", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool66", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool67", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool68", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool69", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool70", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool71", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool72", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool73", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool74", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool75", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool76", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool77", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool78", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool79", DbType.Boolean))
            ' CBool80 is index 160 (80 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool80", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool81", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool82", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool83", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool84", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool85", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool86", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool87", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool88", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool89", DbType.Boolean))
            ' CBool90 is index 170 (90 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool90", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool91", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool92", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool93", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool94", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool95", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool96", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool97", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool98", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool99", DbType.Boolean))
            ' CBool100 is index 180 (100 + 80). Its name must still match @CBool100 in the VALUES
            ' text exactly.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool100", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool101", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool102", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool103", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool104", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool105", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool106", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool107", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool108", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool109", DbType.Boolean))
            ' CBool110 is index 190 (110 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool110", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool111", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool112", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool113", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool114", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool115", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool116", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool117", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool118", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool119", DbType.Boolean))
            ' CBool120 is index 200 (120 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool120", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool121", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool122", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool123", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool124", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool125", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool126", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool127", DbType.Boolean))
            ' CBool128 is index 208 (128 + 80).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool128", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool129", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool130", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool131", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool132", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool133", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool134", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool135", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool136", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool137", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool138", DbType.Boolean))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool139", DbType.Boolean))
            ' CBool140 is the last Boolean parameter, at index 220. The statement has 140 Boolean
            ' values: 10 in the early run and 130 in this one. After this call 221 parameters
            ' exist.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CBool140", DbType.Boolean))
            ' CNumeric16-70 come after every Boolean field, at indexes 221-275. CNumeric n is at n
            ' + 205, so CNumeric16 is at 221 and CNumeric70 is at 275. They have the same Currency
            ' range and four decimal places as CNumeric1-15.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric16", DbType.Currency))
            ' CNumeric17 is index 222 (17 + 205). The +205 offset is the 221 parameters already
            ' added minus 16, the field number of the first numeric field in this run.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric17", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric18", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric19", DbType.Currency))
            ' CNumeric20 is index 225 (20 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric20", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric21", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric22", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric23", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric24", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric25", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric26", DbType.Currency))
            ' CNumeric27 is index 232 (27 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric27", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric28", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric29", DbType.Currency))
            ' CNumeric30 is index 235 (30 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric30", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric31", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric32", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric33", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric34", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric35", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric36", DbType.Currency))
            ' CNumeric37 is index 242 (37 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric37", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric38", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric39", DbType.Currency))
            ' CNumeric40 is index 245, the same index its SetParameterNumeric call uses further
            ' down.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric40", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric41", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric42", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric43", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric44", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric45", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric46", DbType.Currency))
            ' CNumeric47 is index 252 (47 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric47", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric48", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric49", DbType.Currency))
            ' CNumeric50 is index 255 (50 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric50", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric51", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric52", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric53", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric54", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric55", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric56", DbType.Currency))
            ' CNumeric57 is index 262 (57 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric57", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric58", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric59", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric60", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric61", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric62", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric63", DbType.Currency))
            ' CNumeric64 is index 269 (64 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric64", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric65", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric66", DbType.Currency))
            ' CNumeric67 is index 272 (67 + 205).
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric67", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric68", DbType.Currency))
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric69", DbType.Currency))
            ' CNumeric70 is index 275, the last Currency parameter. The statement has 70 Currency,
            ' 65 AnsiString, 140 Boolean and 2 Guid parameters, which add up to 277 once
            ' @AppointmentGUID follows. A new field appended after @AppointmentGUID would take
            ' index 277 without moving any existing index.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@CNumeric70", DbType.Currency))
            ' This is the last of 277 parameters, at index 276. It matches the last column and the
            ' last placeholder in the statement.
            cmdInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter( _
              "@AppointmentGUID", DbType.Guid))

        End If

        ' Both bits are added with Or, so any bits already set in the command's mask are kept.
        ' They pair with the DupKey and ForeignKeyError checks after ExecuteStmt, which are the
        ' only insert outcomes this method tests for.
        cmdInsert.ErrorMask = cmdInsert.ErrorMask Or ErrorMask.DuplicateKey
        ' This bit is set in a statement of its own, again with Or, so the DuplicateKey bit set on
        ' the line above is kept. Assigning ErrorMask.ForeignKey on its own would drop that bit.
        cmdInsert.ErrorMask = cmdInsert.ErrorMask Or ErrorMask.ForeignKey
        ' Values are bound by position, not by name. Index N goes to the Nth parameter added
        ' above, whatever that parameter is called, so the index for each field follows from the
        ' column order. For example, CText30 is at 30 + 25 = 55, CBool50 is at 50 + 80 = 130 and
        ' CNumeric40 is at 40 + 205 = 245. Every value is read from rowConsultation as it stands
        ' at this point. The index for ConsultationGUID is 0.
        cmdInsert.SetParameterGuid(0, rowConsultation("ConsultationGUID"))
        ' The setter follows the parameter's DbType: SetParameterNumeric for Currency,
        ' SetParameterString for AnsiString, SetParameter for Boolean and SetParameterGuid for
        ' Guid. A new field has to use the setter for its kind, at its own index.
        cmdInsert.SetParameterNumeric(1, rowConsultation("CNumeric1"))
        ' The column name read from the row and the index written are separate literals. If a line
        ' were copied and only one of them changed, for example reading "CNumeric3" while keeping
        ' index 2, CNumeric3's value would go into the CNumeric2 column. Both are Currency, so
        ' nothing would report the mistake.
        cmdInsert.SetParameterNumeric(2, rowConsultation("CNumeric2"))
        cmdInsert.SetParameterNumeric(3, rowConsultation("CNumeric3"))
        cmdInsert.SetParameterNumeric(4, rowConsultation("CNumeric4"))
        ' CNumeric5 goes to index 5. Within CNumeric1-15 the index equals the field number, and
        ' nowhere else in the statement does that hold.
        cmdInsert.SetParameterNumeric(5, rowConsultation("CNumeric5"))
        cmdInsert.SetParameterNumeric(6, rowConsultation("CNumeric6"))
        cmdInsert.SetParameterNumeric(7, rowConsultation("CNumeric7"))
        cmdInsert.SetParameterNumeric(8, rowConsultation("CNumeric8"))
        ' Each value is looked up in rowConsultation by column name, so the order of columns in
        ' the row's own table does not matter here. Only the index has to follow the order of the
        ' Add calls.
        cmdInsert.SetParameterNumeric(9, rowConsultation("CNumeric9"))
        cmdInsert.SetParameterNumeric(10, rowConsultation("CNumeric10"))
        cmdInsert.SetParameterNumeric(11, rowConsultation("CNumeric11"))
        ' CNumeric12 goes to index 12.
        cmdInsert.SetParameterNumeric(12, rowConsultation("CNumeric12"))
        cmdInsert.SetParameterNumeric(13, rowConsultation("CNumeric13"))
        cmdInsert.SetParameterNumeric(14, rowConsultation("CNumeric14"))
        ' Index 15 is the last value of the first numeric run. Index 16 belongs to CText1 on the
        ' next line. CNumeric16's value is bound at 221, not at 16.
        cmdInsert.SetParameterNumeric(15, rowConsultation("CNumeric15"))
        ' Binding for CText1-20 covers indexes 16-35, in the same order as their Add calls.
        cmdInsert.SetParameterString(16, rowConsultation("CText1"))
        ' CText2 goes to index 17 (2 + 15). Every SetParameterString index must fall inside 16-35
        ' or 46-90, the two ranges that hold AnsiString parameters. An index outside them would
        ' give text to a Currency, Boolean or Guid parameter.
        cmdInsert.SetParameterString(17, rowConsultation("CText2"))
        cmdInsert.SetParameterString(18, rowConsultation("CText3"))
        cmdInsert.SetParameterString(19, rowConsultation("CText4"))
        cmdInsert.SetParameterString(20, rowConsultation("CText5"))
        cmdInsert.SetParameterString(21, rowConsultation("CText6"))
        cmdInsert.SetParameterString(22, rowConsultation("CText7"))
        cmdInsert.SetParameterString(23, rowConsultation("CText8"))
        cmdInsert.SetParameterString(24, rowConsultation("CText9"))
        ' CText10 goes to index 25 (10 + 15).
        cmdInsert.SetParameterString(25, rowConsultation("CText10"))
        cmdInsert.SetParameterString(26, rowConsultation("CText11"))
        cmdInsert.SetParameterString(27, rowConsultation("CText12"))
        cmdInsert.SetParameterString(28, rowConsultation("CText13"))
        cmdInsert.SetParameterString(29, rowConsultation("CText14"))
        ' CText15 goes to index 30 (15 + 15).
        cmdInsert.SetParameterString(30, rowConsultation("CText15"))
        cmdInsert.SetParameterString(31, rowConsultation("CText16"))
        cmdInsert.SetParameterString(32, rowConsultation("CText17"))
        cmdInsert.SetParameterString(33, rowConsultation("CText18"))
        cmdInsert.SetParameterString(34, rowConsultation("CText19"))
        ' CText20 at index 35 is the last value before the Boolean bindings start at 36.
        cmdInsert.SetParameterString(35, rowConsultation("CText20"))
        ' CBool1-10 are bound at 36-45 with the plain SetParameter.
        cmdInsert.SetParameter(36, rowConsultation("CBool1"))
        ' CBool2 goes to index 37 (2 + 35).
        cmdInsert.SetParameter(37, rowConsultation("CBool2"))
        cmdInsert.SetParameter(38, rowConsultation("CBool3"))
        cmdInsert.SetParameter(39, rowConsultation("CBool4"))
        cmdInsert.SetParameter(40, rowConsultation("CBool5"))
        ' CBool6 goes to index 41 (6 + 35).
        cmdInsert.SetParameter(41, rowConsultation("CBool6"))
        cmdInsert.SetParameter(42, rowConsultation("CBool7"))
        cmdInsert.SetParameter(43, rowConsultation("CBool8"))
        cmdInsert.SetParameter(44, rowConsultation("CBool9"))
        ' CBool10 goes to index 45. The next index, 46, holds text again.
        cmdInsert.SetParameter(45, rowConsultation("CBool10"))
        ' Binding returns to text here: CText21-65 at 46-90.
        cmdInsert.SetParameterString(46, rowConsultation("CText21"))
        ' CText22 goes to index 47 (22 + 25).
        cmdInsert.SetParameterString(47, rowConsultation("CText22"))
        cmdInsert.SetParameterString(48, rowConsultation("CText23"))
        cmdInsert.SetParameterString(49, rowConsultation("CText24"))
        cmdInsert.SetParameterString(50, rowConsultation("CText25"))
        cmdInsert.SetParameterString(51, rowConsultation("CText26"))
        cmdInsert.SetParameterString(52, rowConsultation("CText27"))
        cmdInsert.SetParameterString(53, rowConsultation("CText28"))
        cmdInsert.SetParameterString(54, rowConsultation("CText29"))
        cmdInsert.SetParameterString(55, rowConsultation("CText30"))
        cmdInsert.SetParameterString(56, rowConsultation("CText31"))
        cmdInsert.SetParameterString(57, rowConsultation("CText32"))
        cmdInsert.SetParameterString(58, rowConsultation("CText33"))
        cmdInsert.SetParameterString(59, rowConsultation("CText34"))
        ' CText35 goes to index 60 (35 + 25).
        cmdInsert.SetParameterString(60, rowConsultation("CText35"))
        cmdInsert.SetParameterString(61, rowConsultation("CText36"))
        cmdInsert.SetParameterString(62, rowConsultation("CText37"))
        cmdInsert.SetParameterString(63, rowConsultation("CText38"))
        cmdInsert.SetParameterString(64, rowConsultation("CText39"))
        ' CText40 goes to index 65 (40 + 25).
        cmdInsert.SetParameterString(65, rowConsultation("CText40"))
        cmdInsert.SetParameterString(66, rowConsultation("CText41"))
        cmdInsert.SetParameterString(67, rowConsultation("CText42"))
        cmdInsert.SetParameterString(68, rowConsultation("CText43"))
        cmdInsert.SetParameterString(69, rowConsultation("CText44"))
        cmdInsert.SetParameterString(70, rowConsultation("CText45"))
        cmdInsert.SetParameterString(71, rowConsultation("CText46"))
        cmdInsert.SetParameterString(72, rowConsultation("CText47"))
        cmdInsert.SetParameterString(73, rowConsultation("CText48"))
        cmdInsert.SetParameterString(74, rowConsultation("CText49"))
        ' CText50 goes to index 75 (50 + 25).
        cmdInsert.SetParameterString(75, rowConsultation("CText50"))
        cmdInsert.SetParameterString(76, rowConsultation("CText51"))
        cmdInsert.SetParameterString(77, rowConsultation("CText52"))
        cmdInsert.SetParameterString(78, rowConsultation("CText53"))
        cmdInsert.SetParameterString(79, rowConsultation("CText54"))
        cmdInsert.SetParameterString(80, rowConsultation("CText55"))
        cmdInsert.SetParameterString(81, rowConsultation("CText56"))
        cmdInsert.SetParameterString(82, rowConsultation("CText57"))
        cmdInsert.SetParameterString(83, rowConsultation("CText58"))
        cmdInsert.SetParameterString(84, rowConsultation("CText59"))
        ' CText60 goes to index 85 (60 + 25).
        cmdInsert.SetParameterString(85, rowConsultation("CText60"))
        cmdInsert.SetParameterString(86, rowConsultation("CText61"))
        cmdInsert.SetParameterString(87, rowConsultation("CText62"))
        cmdInsert.SetParameterString(88, rowConsultation("CText63"))
        cmdInsert.SetParameterString(89, rowConsultation("CText64"))
        ' CText65 at index 90 is the last text binding. Index 91 starts the long Boolean run.
        cmdInsert.SetParameterString(90, rowConsultation("CText65"))
        ' CBool11-140 are bound at 91-220.
        cmdInsert.SetParameter(91, rowConsultation("CBool11"))
        ' CBool12 goes to index 92 (12 + 80).
        cmdInsert.SetParameter(92, rowConsultation("CBool12"))
        cmdInsert.SetParameter(93, rowConsultation("CBool13"))
        cmdInsert.SetParameter(94, rowConsultation("CBool14"))
        cmdInsert.SetParameter(95, rowConsultation("CBool15"))
        cmdInsert.SetParameter(96, rowConsultation("CBool16"))
        cmdInsert.SetParameter(97, rowConsultation("CBool17"))
        cmdInsert.SetParameter(98, rowConsultation("CBool18"))
        cmdInsert.SetParameter(99, rowConsultation("CBool19"))
        cmdInsert.SetParameter(100, rowConsultation("CBool20"))
        cmdInsert.SetParameter(101, rowConsultation("CBool21"))
        cmdInsert.SetParameter(102, rowConsultation("CBool22"))
        cmdInsert.SetParameter(103, rowConsultation("CBool23"))
        cmdInsert.SetParameter(104, rowConsultation("CBool24"))
        cmdInsert.SetParameter(105, rowConsultation("CBool25"))
        cmdInsert.SetParameter(106, rowConsultation("CBool26"))
        cmdInsert.SetParameter(107, rowConsultation("CBool27"))
        cmdInsert.SetParameter(108, rowConsultation("CBool28"))
        cmdInsert.SetParameter(109, rowConsultation("CBool29"))
        ' CBool30 goes to index 110 (30 + 80).
        cmdInsert.SetParameter(110, rowConsultation("CBool30"))
        cmdInsert.SetParameter(111, rowConsultation("CBool31"))
        cmdInsert.SetParameter(112, rowConsultation("CBool32"))
        cmdInsert.SetParameter(113, rowConsultation("CBool33"))
        cmdInsert.SetParameter(114, rowConsultation("CBool34"))
        cmdInsert.SetParameter(115, rowConsultation("CBool35"))
        cmdInsert.SetParameter(116, rowConsultation("CBool36"))
        cmdInsert.SetParameter(117, rowConsultation("CBool37"))
        cmdInsert.SetParameter(118, rowConsultation("CBool38"))
        cmdInsert.SetParameter(119, rowConsultation("CBool39"))
        cmdInsert.SetParameter(120, rowConsultation("CBool40"))
        cmdInsert.SetParameter(121, rowConsultation("CBool41"))
        cmdInsert.SetParameter(122, rowConsultation("CBool42"))
        cmdInsert.SetParameter(123, rowConsultation("CBool43"))
        cmdInsert.SetParameter(124, rowConsultation("CBool44"))
        cmdInsert.SetParameter(125, rowConsultation("CBool45"))
        cmdInsert.SetParameter(126, rowConsultation("CBool46"))
        cmdInsert.SetParameter(127, rowConsultation("CBool47"))
        cmdInsert.SetParameter(128, rowConsultation("CBool48"))
        cmdInsert.SetParameter(129, rowConsultation("CBool49"))
        cmdInsert.SetParameter(130, rowConsultation("CBool50"))
        cmdInsert.SetParameter(131, rowConsultation("CBool51"))
        cmdInsert.SetParameter(132, rowConsultation("CBool52"))
        cmdInsert.SetParameter(133, rowConsultation("CBool53"))
        cmdInsert.SetParameter(134, rowConsultation("CBool54"))
        cmdInsert.SetParameter(135, rowConsultation("CBool55"))
        cmdInsert.SetParameter(136, rowConsultation("CBool56"))
        cmdInsert.SetParameter(137, rowConsultation("CBool57"))
        cmdInsert.SetParameter(138, rowConsultation("CBool58"))
        cmdInsert.SetParameter(139, rowConsultation("CBool59"))
        ' CBool60 goes to index 140. Index 140 holds CBool60, not CBool140, whose value goes to
        ' index 220.
        cmdInsert.SetParameter(140, rowConsultation("CBool60"))
        cmdInsert.SetParameter(141, rowConsultation("CBool61"))
        cmdInsert.SetParameter(142, rowConsultation("CBool62"))
        cmdInsert.SetParameter(143, rowConsultation("CBool63"))
        cmdInsert.SetParameter(144, rowConsultation("CBool64"))
        cmdInsert.SetParameter(145, rowConsultation("CBool65"))
        cmdInsert.SetParameter(146, rowConsultation("CBool66"))
        cmdInsert.SetParameter(147, rowConsultation("CBool67"))
        cmdInsert.SetParameter(148, rowConsultation("CBool68"))
        cmdInsert.SetParameter(149, rowConsultation("CBool69"))
        cmdInsert.SetParameter(150, rowConsultation("CBool70"))
        cmdInsert.SetParameter(151, rowConsultation("CBool71"))
        cmdInsert.SetParameter(152, rowConsultation("CBool72"))
        cmdInsert.SetParameter(153, rowConsultation("CBool73"))
        cmdInsert.SetParameter(154, rowConsultation("CBool74"))
        cmdInsert.SetParameter(155, rowConsultation("CBool75"))
        cmdInsert.SetParameter(156, rowConsultation("CBool76"))
        cmdInsert.SetParameter(157, rowConsultation("CBool77"))
        cmdInsert.SetParameter(158, rowConsultation("CBool78"))
        cmdInsert.SetParameter(159, rowConsultation("CBool79"))
        ' CBool80 goes to index 160 (80 + 80).
        cmdInsert.SetParameter(160, rowConsultation("CBool80"))
        cmdInsert.SetParameter(161, rowConsultation("CBool81"))
        cmdInsert.SetParameter(162, rowConsultation("CBool82"))
        cmdInsert.SetParameter(163, rowConsultation("CBool83"))
        cmdInsert.SetParameter(164, rowConsultation("CBool84"))
        cmdInsert.SetParameter(165, rowConsultation("CBool85"))
        cmdInsert.SetParameter(166, rowConsultation("CBool86"))
        cmdInsert.SetParameter(167, rowConsultation("CBool87"))
        cmdInsert.SetParameter(168, rowConsultation("CBool88"))
        cmdInsert.SetParameter(169, rowConsultation("CBool89"))
        cmdInsert.SetParameter(170, rowConsultation("CBool90"))
        cmdInsert.SetParameter(171, rowConsultation("CBool91"))
        cmdInsert.SetParameter(172, rowConsultation("CBool92"))
        cmdInsert.SetParameter(173, rowConsultation("CBool93"))
        cmdInsert.SetParameter(174, rowConsultation("CBool94"))
        cmdInsert.SetParameter(175, rowConsultation("CBool95"))
        cmdInsert.SetParameter(176, rowConsultation("CBool96"))
        cmdInsert.SetParameter(177, rowConsultation("CBool97"))
        cmdInsert.SetParameter(178, rowConsultation("CBool98"))
        cmdInsert.SetParameter(179, rowConsultation("CBool99"))
        ' CBool100 goes to index 180 (100 + 80).
        cmdInsert.SetParameter(180, rowConsultation("CBool100"))
        cmdInsert.SetParameter(181, rowConsultation("CBool101"))
        cmdInsert.SetParameter(182, rowConsultation("CBool102"))
        cmdInsert.SetParameter(183, rowConsultation("CBool103"))
        cmdInsert.SetParameter(184, rowConsultation("CBool104"))
        cmdInsert.SetParameter(185, rowConsultation("CBool105"))
        cmdInsert.SetParameter(186, rowConsultation("CBool106"))
        cmdInsert.SetParameter(187, rowConsultation("CBool107"))
        cmdInsert.SetParameter(188, rowConsultation("CBool108"))
        cmdInsert.SetParameter(189, rowConsultation("CBool109"))
        cmdInsert.SetParameter(190, rowConsultation("CBool110"))
        cmdInsert.SetParameter(191, rowConsultation("CBool111"))
        cmdInsert.SetParameter(192, rowConsultation("CBool112"))
        cmdInsert.SetParameter(193, rowConsultation("CBool113"))
        cmdInsert.SetParameter(194, rowConsultation("CBool114"))
        cmdInsert.SetParameter(195, rowConsultation("CBool115"))
        cmdInsert.SetParameter(196, rowConsultation("CBool116"))
        cmdInsert.SetParameter(197, rowConsultation("CBool117"))
        cmdInsert.SetParameter(198, rowConsultation("CBool118"))
        cmdInsert.SetParameter(199, rowConsultation("CBool119"))
        ' CBool120 goes to index 200 (120 + 80).
        cmdInsert.SetParameter(200, rowConsultation("CBool120"))
        cmdInsert.SetParameter(201, rowConsultation("CBool121"))
        cmdInsert.SetParameter(202, rowConsultation("CBool122"))
        cmdInsert.SetParameter(203, rowConsultation("CBool123"))
        cmdInsert.SetParameter(204, rowConsultation("CBool124"))
        cmdInsert.SetParameter(205, rowConsultation("CBool125"))
        cmdInsert.SetParameter(206, rowConsultation("CBool126"))
        cmdInsert.SetParameter(207, rowConsultation("CBool127"))
        cmdInsert.SetParameter(208, rowConsultation("CBool128"))
        cmdInsert.SetParameter(209, rowConsultation("CBool129"))
        cmdInsert.SetParameter(210, rowConsultation("CBool130"))
        cmdInsert.SetParameter(211, rowConsultation("CBool131"))
        cmdInsert.SetParameter(212, rowConsultation("CBool132"))
        cmdInsert.SetParameter(213, rowConsultation("CBool133"))
        cmdInsert.SetParameter(214, rowConsultation("CBool134"))
        cmdInsert.SetParameter(215, rowConsultation("CBool135"))
        cmdInsert.SetParameter(216, rowConsultation("CBool136"))
        cmdInsert.SetParameter(217, rowConsultation("CBool137"))
        cmdInsert.SetParameter(218, rowConsultation("CBool138"))
        cmdInsert.SetParameter(219, rowConsultation("CBool139"))
        ' CBool140 at index 220 is the last Boolean binding. Index 221 starts the second numeric
        ' run.
        cmdInsert.SetParameter(220, rowConsultation("CBool140"))
        ' CNumeric16-70 are bound at 221-275, after every Boolean field.
        cmdInsert.SetParameterNumeric(221, rowConsultation("CNumeric16"))
        ' CNumeric17 goes to index 222 (17 + 205).
        cmdInsert.SetParameterNumeric(222, rowConsultation("CNumeric17"))
        cmdInsert.SetParameterNumeric(223, rowConsultation("CNumeric18"))
        cmdInsert.SetParameterNumeric(224, rowConsultation("CNumeric19"))
        cmdInsert.SetParameterNumeric(225, rowConsultation("CNumeric20"))
        cmdInsert.SetParameterNumeric(226, rowConsultation("CNumeric21"))
        cmdInsert.SetParameterNumeric(227, rowConsultation("CNumeric22"))
        cmdInsert.SetParameterNumeric(228, rowConsultation("CNumeric23"))
        cmdInsert.SetParameterNumeric(229, rowConsultation("CNumeric24"))
        cmdInsert.SetParameterNumeric(230, rowConsultation("CNumeric25"))
        ' CNumeric26 goes to index 231 (26 + 205).
        cmdInsert.SetParameterNumeric(231, rowConsultation("CNumeric26"))
        cmdInsert.SetParameterNumeric(232, rowConsultation("CNumeric27"))
        cmdInsert.SetParameterNumeric(233, rowConsultation("CNumeric28"))
        cmdInsert.SetParameterNumeric(234, rowConsultation("CNumeric29"))
        cmdInsert.SetParameterNumeric(235, rowConsultation("CNumeric30"))
        cmdInsert.SetParameterNumeric(236, rowConsultation("CNumeric31"))
        cmdInsert.SetParameterNumeric(237, rowConsultation("CNumeric32"))
        cmdInsert.SetParameterNumeric(238, rowConsultation("CNumeric33"))
        cmdInsert.SetParameterNumeric(239, rowConsultation("CNumeric34"))
        cmdInsert.SetParameterNumeric(240, rowConsultation("CNumeric35"))
        cmdInsert.SetParameterNumeric(241, rowConsultation("CNumeric36"))
        cmdInsert.SetParameterNumeric(242, rowConsultation("CNumeric37"))
        cmdInsert.SetParameterNumeric(243, rowConsultation("CNumeric38"))
        cmdInsert.SetParameterNumeric(244, rowConsultation("CNumeric39"))
        cmdInsert.SetParameterNumeric(245, rowConsultation("CNumeric40"))
        cmdInsert.SetParameterNumeric(246, rowConsultation("CNumeric41"))
        cmdInsert.SetParameterNumeric(247, rowConsultation("CNumeric42"))
        cmdInsert.SetParameterNumeric(248, rowConsultation("CNumeric43"))
        cmdInsert.SetParameterNumeric(249, rowConsultation("CNumeric44"))
        cmdInsert.SetParameterNumeric(250, rowConsultation("CNumeric45"))
        ' CNumeric46 goes to index 251 (46 + 205).
        cmdInsert.SetParameterNumeric(251, rowConsultation("CNumeric46"))
        cmdInsert.SetParameterNumeric(252, rowConsultation("CNumeric47"))
        cmdInsert.SetParameterNumeric(253, rowConsultation("CNumeric48"))
        cmdInsert.SetParameterNumeric(254, rowConsultation("CNumeric49"))
        cmdInsert.SetParameterNumeric(255, rowConsultation("CNumeric50"))
        cmdInsert.SetParameterNumeric(256, rowConsultation("CNumeric51"))
        cmdInsert.SetParameterNumeric(257, rowConsultation("CNumeric52"))
        cmdInsert.SetParameterNumeric(258, rowConsultation("CNumeric53"))
        cmdInsert.SetParameterNumeric(259, rowConsultation("CNumeric54"))
        cmdInsert.SetParameterNumeric(260, rowConsultation("CNumeric55"))
        ' CNumeric56 goes to index 261 (56 + 205).
        cmdInsert.SetParameterNumeric(261, rowConsultation("CNumeric56"))
        cmdInsert.SetParameterNumeric(262, rowConsultation("CNumeric57"))
        cmdInsert.SetParameterNumeric(263, rowConsultation("CNumeric58"))
        cmdInsert.SetParameterNumeric(264, rowConsultation("CNumeric59"))
        cmdInsert.SetParameterNumeric(265, rowConsultation("CNumeric60"))
        cmdInsert.SetParameterNumeric(266, rowConsultation("CNumeric61"))
        cmdInsert.SetParameterNumeric(267, rowConsultation("CNumeric62"))
        cmdInsert.SetParameterNumeric(268, rowConsultation("CNumeric63"))
        cmdInsert.SetParameterNumeric(269, rowConsultation("CNumeric64"))
        cmdInsert.SetParameterNumeric(270, rowConsultation("CNumeric65"))
        cmdInsert.SetParameterNumeric(271, rowConsultation("CNumeric66"))
        cmdInsert.SetParameterNumeric(272, rowConsultation("CNumeric67"))
        cmdInsert.SetParameterNumeric(273, rowConsultation("CNumeric68"))
        cmdInsert.SetParameterNumeric(274, rowConsultation("CNumeric69"))
        ' CNumeric70 goes to index 275, and only index 276 remains. Each of indexes 0-276 is
        ' written on every call, so when GetCommand hands back a command that already has
        ' parameters, this call skips none of them.
        cmdInsert.SetParameterNumeric(275, rowConsultation("CNumeric70"))
        ' Index 276 is the last of 277 and matches @AppointmentGUID, the final parameter added.
        cmdInsert.SetParameterGuid(276, rowConsultation("AppointmentGUID"))
        ' This is the only statement sent to the database here. The DupKey and ForeignKeyError
        ' flags read below describe this call.
        cmdInsert.ExecuteStmt()

        ' This is checked before the foreign key flag, so when both flags are set only this
        ' exception is seen. Throwing here skips the log entry, the Updated event and
        ' EndLevelConsultation.
        If cmdInsert.DupKey Then
            ' The message comes from the "noupdate" resource, not from the database error.
            Throw New ConsultationDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
        End If

        ' Handling of a broken reference is left to CheckIntegrityErrorsConsultation. Nothing in
        ' this method stops after that call. If it returns without throwing, the insert is logged,
        ' the Updated event is raised and EndLevelConsultation runs, just as for a row that went
        ' in without error.
        If cmdInsert.ForeignKeyError Then
            ' This call is reached only when the flag is set, so a row with no foreign key problem
            ' never gets here. Whatever happens to the row or the insert is decided inside the
            ' call. Unless it throws, control goes on to the logging step.
            Me.CheckIntegrityErrorsConsultation()
        End If

        ' Any exception from Logger.Log is caught and dropped. A logging failure therefore never
        ' stops the Updated event or EndLevelConsultation. It also never turns an insert that
        ' already ran into an error for the caller.
        Try
            ' The log call gets the literal "Consultation", the literal "I" and the same row
            ' object that was written. That row reflects any changes made by
            ' CheckExtendedTableConsultation and AfterConfirmConsultation before the binding.
            Logger.Log("Consultation", "I", rowConsultation)
        Catch ex As Exception
        End Try
        ' Listeners hear of the new row only after the insert and the log call. They receive
        ' StatementType.Insert and the same row object that was written. An exception from a
        ' listener is not caught here, so it would skip EndLevelConsultation.
        OnConsultationUpdated(New ConsultationDataAdapter.ConsultationEventArgs(rowConsultation, System.Data.StatementType.Insert))
        ' This is the last step, reached only when nothing above has thrown.
        Me.EndLevelConsultation()

    End Sub

End Class
End Namespace
