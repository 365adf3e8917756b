' Loads one Consultation record from the database into the in-memory row RowConsultation, using
' the ConsultationGUID value that row already holds as the key. GetByPrimaryKey builds a single
' SELECT of 277 columns and binds the key as its only parameter. It then copies each returned
' column into the row field of the same name, using the column's position in the select list. The
' result goes into class-level state rather than a return value: RcdFound25 becomes 1 when a row
' came back and 0 otherwise, and on the miss path the row's other fields are left untouched. The
' method needs connDefault, dsDefault and RowConsultation to be set before it runs, and it closes
' the reader on both paths.
Imports vellaLix.MPBF.Exceptions
Imports Deklarit.Data

Namespace MPBF.SQL
Partial Public Class ConsultationDataAdapter
    Implements System.Data.IDataAdapter, IConsultationDataAdapter

    ' Code to retrieve current record [Consultation] and ddb fields for load
    ' ------------------------------------------------------------------------
    Private Sub GetByPrimaryKey() ' Generate [Consultation] load
        ' Get current [Consultation] Record 
        Dim byPrimaryKeyCmdBuffer As String
        ' Command wrapper from the imported Deklarit.Data namespace; it carries the SQL text, the
        ' single key parameter and the fetch, and lives only for the length of this method.
        Dim lcmdGetByPrimaryKey As ReadWriteCommand

        ' The order of this select list sets the ordinal that every read below uses, counting
        ' names from 0: CBool120-140 0-20, CNumeric16-70 21-75, AppointmentGUID 76, CBool20-119
        ' 77-176, ConsultationGUID 177, CNumeric1-15 178-192, CText1-20 193-212, CBool1-10
        ' 213-222, CText21-65 223-267, CBool11-19 268-276. Adding, dropping or moving a name
        ' shifts every later ordinal, so the assignments must change in step. WITH (NOLOCK) is the
        ' SQL Server hint that reads without taking shared locks, so changes not yet committed by
        ' other transactions can be returned.
        byPrimaryKeyCmdBuffer = " SELECT [CBool120], [CBool121], [CBool122], [CBool123], [CBool124]," +
                                " [CBool125], [CBool126], [CBool127], [CBool128], [CBool129], [CBool130], [CBool131]," +
                                " [CBool132], [CBool133], [CBool134], [CBool135], [CBool136], [CBool137], [CBool138]," +
                                " [CBool139], [CBool140], [CNumeric16], [CNumeric17], [CNumeric18], [CNumeric19], [CNumeric20]," +
                                " [CNumeric21], [CNumeric22], [CNumeric23], [CNumeric24], [CNumeric25], [CNumeric26], [CNumeric27]," +
                                " [CNumeric28], [CNumeric29], [CNumeric30], [CNumeric31], [CNumeric32], [CNumeric33], [CNumeric34]," +
                                " [CNumeric35], [CNumeric36], [CNumeric37], [CNumeric38], [CNumeric39], [CNumeric40], [CNumeric41]," +
                                " [CNumeric42], [CNumeric43], [CNumeric44], [CNumeric45], [CNumeric46], [CNumeric47], [CNumeric48]," +
                                " [CNumeric49], [CNumeric50], [CNumeric51], [CNumeric52], [CNumeric53], [CNumeric54], [CNumeric55]," +
                                " [CNumeric56], [CNumeric57], [CNumeric58], [CNumeric59], [CNumeric60], [CNumeric61], [CNumeric62]," +
                                " [CNumeric63], [CNumeric64], [CNumeric65], [CNumeric66], [CNumeric67], [CNumeric68], [CNumeric69]," +
                                " [CNumeric70], [AppointmentGUID], [CBool20], [CBool21], [CBool22], [CBool23]," +
                                " [CBool24], [CBool25], [CBool26], [CBool27], [CBool28], [CBool29], [CBool30], [CBool31]," +
                                " [CBool32], [CBool33], [CBool34], [CBool35], [CBool36], [CBool37], [CBool38], [CBool39]," +
                                " [CBool40], [CBool41], [CBool42], [CBool43], [CBool44], [CBool45], [CBool46], [CBool47]," +
                                " [CBool48], [CBool49], [CBool50], [CBool51], [CBool52], [CBool53], [CBool54], [CBool55]," +
                                " [CBool56], [CBool57], [CBool58], [CBool59], [CBool60], [CBool61], [CBool62], [CBool63]," +
                                " [CBool64], [CBool65], [CBool66], [CBool67], [CBool68], [CBool69], [CBool70], [CBool71]," +
                                " [CBool72], [CBool73], [CBool74], [CBool75], [CBool76], [CBool77], [CBool78], [CBool79]," +
                                " [CBool80], [CBool81], [CBool82], [CBool83], [CBool84], [CBool85], [CBool86], [CBool87]," +
                                " [CBool88],  [CBool89], [CBool90], [CBool91], [CBool92], [CBool93], [CBool94], [CBool95]," +
                                " [CBool96], [CBool97], [CBool98], [CBool99], [CBool100], [CBool101], [CBool102], [CBool103]," +
                                " [CBool104], [CBool105], [CBool106], [CBool107], [CBool108], [CBool109], [CBool110], [CBool111]," +
                                " [CBool112], [CBool113], [CBool114], [CBool115], [CBool116], [CBool117], [CBool118], [CBool119]," +
                                " [ConsultationGUID], [CNumeric1], [CNumeric2], [CNumeric3], [CNumeric4]," +
                                " [CNumeric5], [CNumeric6], [CNumeric7], [CNumeric8], [CNumeric9], [CNumeric10], [CNumeric11]," +
                                " [CNumeric12], [CNumeric13], [CNumeric14], [CNumeric15], [CText1], [CText2], [CText3]," +
                                " [CText4], [CText5], [CText6], [CText7], [CText8], [CText9], [CText10], [CText11], [CText12]," +
                                " [CText13], [CText14], [CText15], [CText16], [CText17], [CText18], [CText19]," +
                                " [CText20], [CBool1], [CBool2], [CBool3], [CBool4], [CBool5], [CBool6], [CBool7]," +
                                " [CBool8], [CBool9], [CBool10], [CText21], [CText22], [CText23], [CText24], [CText25], [CText26]," +
                                " [CText27], [CText28], [CText29], [CText30], [CText31], [CText32], [CText33], [CText34], [CText35]," +
                                " [CText36], [CText37], [CText38], [CText39], [CText40], [CText41], [CText42], [CText43], [CText44]," +
                                " [CText45], [CText46], [CText47], [CText48], [CText49], [CText50], [CText51], [CText52], [CText53]," +
                                " [CText54], [CText55], [CText56], [CText57], [CText58], [CText59], [CText60], [CText61], [CText62]," +
                                " [CText63], [CText64], [CText65], [CBool11], [CBool12], [CBool13], [CBool14], [CBool15]," +
                                " [CBool16], [CBool17], [CBool18], [CBool19] FROM [Consultation] WITH (NOLOCK) WHERE [ConsultationGUID]" +
                                " = @ConsultationGUID "
        ' The command is obtained from connDefault, a class field, so the connection must be ready
        ' before this runs. The key travels as a parameter rather than being joined into the text,
        ' so the SQL string is identical on every call.
        lcmdGetByPrimaryKey = connDefault.GetCommand(byPrimaryKeyCmdBuffer, False)
        ' The parameter is added only when the command has none yet. If the command already
        ' carries a parameter, adding another would leave two parameters for one placeholder, so
        ' the existing one is reused and only its value is reset below.
        If lcmdGetByPrimaryKey.IDbCommand.Parameters.Count = 0 Then
            ' The parameter name must match the @ConsultationGUID placeholder in the WHERE clause,
            ' and its Guid type matches the key column it is compared with.
            lcmdGetByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationGUID", DbType.Guid))
        End If
        ' Index 0 addresses the only parameter. The key is taken from RowConsultation itself, so
        ' the caller must have put the wanted ConsultationGUID into that row before calling;
        ' whatever value sits there is what the WHERE clause compares against.
        lcmdGetByPrimaryKey.SetParameterGuid(0, RowConsultation("ConsultationGUID"))
        ' FetchData runs the SELECT and returns the reader whose columns are read by ordinal
        ' below; the reader stays open until the Close at the end of the method.
        Dim dataReader As IDataReader = lcmdGetByPrimaryKey.FetchData()
        ' HasMoreRows on the command decides between found and not found. At most one row is read
        ' here; since the WHERE clause is an equality on ConsultationGUID, a duplicated key would
        ' still yield only the first row returned.
        If lcmdGetByPrimaryKey.HasMoreRows Then
            ' RcdFound25 is a class-level flag rather than a return value: it is 1 here and 0 in
            ' the Else branch, so the outcome reaches the rest of the class only through this
            ' field.
            RcdFound25 = 1
            ' Boolean columns are read with GetBooleanNE, decimal ones with GetDecimalNE, GUIDs
            ' with GetGuidNE and text with GetStringNE, and each getter must match its column's
            ' type. Each ordinal is the column's zero-based place in the select list, so CBool120,
            ' the first name, is 0 and CBool140 is 20.
            RowConsultation("CBool120") = dsDefault.Db.GetBooleanNE(dataReader, 0) 'GetByPrimaryKey
            RowConsultation("CBool121") = dsDefault.Db.GetBooleanNE(dataReader, 1) 'GetByPrimaryKey
            RowConsultation("CBool122") = dsDefault.Db.GetBooleanNE(dataReader, 2) 'GetByPrimaryKey
            RowConsultation("CBool123") = dsDefault.Db.GetBooleanNE(dataReader, 3) 'GetByPrimaryKey
            RowConsultation("CBool124") = dsDefault.Db.GetBooleanNE(dataReader, 4) 'GetByPrimaryKey
            RowConsultation("CBool125") = dsDefault.Db.GetBooleanNE(dataReader, 5) 'GetByPrimaryKey
            RowConsultation("CBool126") = dsDefault.Db.GetBooleanNE(dataReader, 6) 'GetByPrimaryKey
            RowConsultation("CBool127") = dsDefault.Db.GetBooleanNE(dataReader, 7) 'GetByPrimaryKey
            RowConsultation("CBool128") = dsDefault.Db.GetBooleanNE(dataReader, 8) 'GetByPrimaryKey
            RowConsultation("CBool129") = dsDefault.Db.GetBooleanNE(dataReader, 9) 'GetByPrimaryKey
            ' CBool130 is the eleventh name of the CBool120-140 run, so its ordinal is 130 - 120 =
            ' 10.
            RowConsultation("CBool130") = dsDefault.Db.GetBooleanNE(dataReader, 10) 'GetByPrimaryKey
            RowConsultation("CBool131") = dsDefault.Db.GetBooleanNE(dataReader, 11) 'GetByPrimaryKey
            RowConsultation("CBool132") = dsDefault.Db.GetBooleanNE(dataReader, 12) 'GetByPrimaryKey
            RowConsultation("CBool133") = dsDefault.Db.GetBooleanNE(dataReader, 13) 'GetByPrimaryKey
            RowConsultation("CBool134") = dsDefault.Db.GetBooleanNE(dataReader, 14) 'GetByPrimaryKey
            RowConsultation("CBool135") = dsDefault.Db.GetBooleanNE(dataReader, 15) 'GetByPrimaryKey
            RowConsultation("CBool136") = dsDefault.Db.GetBooleanNE(dataReader, 16) 'GetByPrimaryKey
            RowConsultation("CBool137") = dsDefault.Db.GetBooleanNE(dataReader, 17) 'GetByPrimaryKey
            RowConsultation("CBool138") = dsDefault.Db.GetBooleanNE(dataReader, 18) 'GetByPrimaryKey
            RowConsultation("CBool139") = dsDefault.Db.GetBooleanNE(dataReader, 19) 'GetByPrimaryKey
            RowConsultation("CBool140") = dsDefault.Db.GetBooleanNE(dataReader, 20) 'GetByPrimaryKey
            ' The CNumeric16-70 run starts right after the 21 CBool120-140 columns, so its
            ' ordinals are 21 + (n - 16); for CNumeric16 that gives 21.
            RowConsultation("CNumeric16") = dsDefault.Db.GetDecimalNE(dataReader, 21) 'GetByPrimaryKey
            RowConsultation("CNumeric17") = dsDefault.Db.GetDecimalNE(dataReader, 22) 'GetByPrimaryKey
            RowConsultation("CNumeric18") = dsDefault.Db.GetDecimalNE(dataReader, 23) 'GetByPrimaryKey
            RowConsultation("CNumeric19") = dsDefault.Db.GetDecimalNE(dataReader, 24) 'GetByPrimaryKey
            RowConsultation("CNumeric20") = dsDefault.Db.GetDecimalNE(dataReader, 25) 'GetByPrimaryKey
            RowConsultation("CNumeric21") = dsDefault.Db.GetDecimalNE(dataReader, 26) 'GetByPrimaryKey
            RowConsultation("CNumeric22") = dsDefault.Db.GetDecimalNE(dataReader, 27) 'GetByPrimaryKey
            RowConsultation("CNumeric23") = dsDefault.Db.GetDecimalNE(dataReader, 28) 'GetByPrimaryKey
            RowConsultation("CNumeric24") = dsDefault.Db.GetDecimalNE(dataReader, 29) 'GetByPrimaryKey
            RowConsultation("CNumeric25") = dsDefault.Db.GetDecimalNE(dataReader, 30) 'GetByPrimaryKey
            RowConsultation("CNumeric26") = dsDefault.Db.GetDecimalNE(dataReader, 31) 'GetByPrimaryKey
            RowConsultation("CNumeric27") = dsDefault.Db.GetDecimalNE(dataReader, 32) 'GetByPrimaryKey
            ' Each line pairs exactly one field name with one ordinal. A wrong ordinal copies
            ' another column's value into this field, so the name and the index must always be
            ' changed together.
            RowConsultation("CNumeric28") = dsDefault.Db.GetDecimalNE(dataReader, 33) 'GetByPrimaryKey
            RowConsultation("CNumeric29") = dsDefault.Db.GetDecimalNE(dataReader, 34) 'GetByPrimaryKey
            RowConsultation("CNumeric30") = dsDefault.Db.GetDecimalNE(dataReader, 35) 'GetByPrimaryKey
            RowConsultation("CNumeric31") = dsDefault.Db.GetDecimalNE(dataReader, 36) 'GetByPrimaryKey
            RowConsultation("CNumeric32") = dsDefault.Db.GetDecimalNE(dataReader, 37) 'GetByPrimaryKey
            RowConsultation("CNumeric33") = dsDefault.Db.GetDecimalNE(dataReader, 38) 'GetByPrimaryKey
            RowConsultation("CNumeric34") = dsDefault.Db.GetDecimalNE(dataReader, 39) 'GetByPrimaryKey
            RowConsultation("CNumeric35") = dsDefault.Db.GetDecimalNE(dataReader, 40) 'GetByPrimaryKey
            RowConsultation("CNumeric36") = dsDefault.Db.GetDecimalNE(dataReader, 41) 'GetByPrimaryKey
            RowConsultation("CNumeric37") = dsDefault.Db.GetDecimalNE(dataReader, 42) 'GetByPrimaryKey
            RowConsultation("CNumeric38") = dsDefault.Db.GetDecimalNE(dataReader, 43) 'GetByPrimaryKey
            RowConsultation("CNumeric39") = dsDefault.Db.GetDecimalNE(dataReader, 44) 'GetByPrimaryKey
            RowConsultation("CNumeric40") = dsDefault.Db.GetDecimalNE(dataReader, 45) 'GetByPrimaryKey
            RowConsultation("CNumeric41") = dsDefault.Db.GetDecimalNE(dataReader, 46) 'GetByPrimaryKey
            RowConsultation("CNumeric42") = dsDefault.Db.GetDecimalNE(dataReader, 47) 'GetByPrimaryKey
            ' Worked check: CNumeric43 gives 21 + (43 - 16) = 48, matching the ordinal passed
            ' here.
            RowConsultation("CNumeric43") = dsDefault.Db.GetDecimalNE(dataReader, 48) 'GetByPrimaryKey
            RowConsultation("CNumeric44") = dsDefault.Db.GetDecimalNE(dataReader, 49) 'GetByPrimaryKey
            RowConsultation("CNumeric45") = dsDefault.Db.GetDecimalNE(dataReader, 50) 'GetByPrimaryKey
            RowConsultation("CNumeric46") = dsDefault.Db.GetDecimalNE(dataReader, 51) 'GetByPrimaryKey
            RowConsultation("CNumeric47") = dsDefault.Db.GetDecimalNE(dataReader, 52) 'GetByPrimaryKey
            RowConsultation("CNumeric48") = dsDefault.Db.GetDecimalNE(dataReader, 53) 'GetByPrimaryKey
            RowConsultation("CNumeric49") = dsDefault.Db.GetDecimalNE(dataReader, 54) 'GetByPrimaryKey
            RowConsultation("CNumeric50") = dsDefault.Db.GetDecimalNE(dataReader, 55) 'GetByPrimaryKey
            RowConsultation("CNumeric51") = dsDefault.Db.GetDecimalNE(dataReader, 56) 'GetByPrimaryKey
            RowConsultation("CNumeric52") = dsDefault.Db.GetDecimalNE(dataReader, 57) 'GetByPrimaryKey
            ' CNumeric53 gives 21 + 37 = 58.
            RowConsultation("CNumeric53") = dsDefault.Db.GetDecimalNE(dataReader, 58) 'GetByPrimaryKey
            RowConsultation("CNumeric54") = dsDefault.Db.GetDecimalNE(dataReader, 59) 'GetByPrimaryKey
            RowConsultation("CNumeric55") = dsDefault.Db.GetDecimalNE(dataReader, 60) 'GetByPrimaryKey
            RowConsultation("CNumeric56") = dsDefault.Db.GetDecimalNE(dataReader, 61) 'GetByPrimaryKey
            RowConsultation("CNumeric57") = dsDefault.Db.GetDecimalNE(dataReader, 62) 'GetByPrimaryKey
            RowConsultation("CNumeric58") = dsDefault.Db.GetDecimalNE(dataReader, 63) 'GetByPrimaryKey
            RowConsultation("CNumeric59") = dsDefault.Db.GetDecimalNE(dataReader, 64) 'GetByPrimaryKey
            RowConsultation("CNumeric60") = dsDefault.Db.GetDecimalNE(dataReader, 65) 'GetByPrimaryKey
            RowConsultation("CNumeric61") = dsDefault.Db.GetDecimalNE(dataReader, 66) 'GetByPrimaryKey
            RowConsultation("CNumeric62") = dsDefault.Db.GetDecimalNE(dataReader, 67) 'GetByPrimaryKey
            RowConsultation("CNumeric63") = dsDefault.Db.GetDecimalNE(dataReader, 68) 'GetByPrimaryKey
            RowConsultation("CNumeric64") = dsDefault.Db.GetDecimalNE(dataReader, 69) 'GetByPrimaryKey
            RowConsultation("CNumeric65") = dsDefault.Db.GetDecimalNE(dataReader, 70) 'GetByPrimaryKey
            RowConsultation("CNumeric66") = dsDefault.Db.GetDecimalNE(dataReader, 71) 'GetByPrimaryKey
            RowConsultation("CNumeric67") = dsDefault.Db.GetDecimalNE(dataReader, 72) 'GetByPrimaryKey
            RowConsultation("CNumeric68") = dsDefault.Db.GetDecimalNE(dataReader, 73) 'GetByPrimaryKey
            RowConsultation("CNumeric69") = dsDefault.Db.GetDecimalNE(dataReader, 74) 'GetByPrimaryKey
            ' CNumeric70 closes this run at 21 + 54 = 75, so the 55 numeric columns occupy
            ' ordinals 21 to 75.
            RowConsultation("CNumeric70") = dsDefault.Db.GetDecimalNE(dataReader, 75) 'GetByPrimaryKey
            ' AppointmentGUID sits alone between the numeric run and the next boolean run at
            ' ordinal 76, and it is read as a GUID rather than a number.
            RowConsultation("AppointmentGUID") = dsDefault.Db.GetGuidNE(dataReader, 76) 'GetByPrimaryKey
            ' The CBool20-119 run follows at ordinals 77 + (n - 20), so CBool20 is 77; these 100
            ' columns end with CBool119 at 176.
            RowConsultation("CBool20") = dsDefault.Db.GetBooleanNE(dataReader, 77) 'GetByPrimaryKey
            RowConsultation("CBool21") = dsDefault.Db.GetBooleanNE(dataReader, 78) 'GetByPrimaryKey
            RowConsultation("CBool22") = dsDefault.Db.GetBooleanNE(dataReader, 79) 'GetByPrimaryKey
            RowConsultation("CBool23") = dsDefault.Db.GetBooleanNE(dataReader, 80) 'GetByPrimaryKey
            RowConsultation("CBool24") = dsDefault.Db.GetBooleanNE(dataReader, 81) 'GetByPrimaryKey
            RowConsultation("CBool25") = dsDefault.Db.GetBooleanNE(dataReader, 82) 'GetByPrimaryKey
            RowConsultation("CBool26") = dsDefault.Db.GetBooleanNE(dataReader, 83) 'GetByPrimaryKey
            RowConsultation("CBool27") = dsDefault.Db.GetBooleanNE(dataReader, 84) 'GetByPrimaryKey
            RowConsultation("CBool28") = dsDefault.Db.GetBooleanNE(dataReader, 85) 'GetByPrimaryKey
            RowConsultation("CBool29") = dsDefault.Db.GetBooleanNE(dataReader, 86) 'GetByPrimaryKey
            RowConsultation("CBool30") = dsDefault.Db.GetBooleanNE(dataReader, 87) 'GetByPrimaryKey
            RowConsultation("CBool31") = dsDefault.Db.GetBooleanNE(dataReader, 88) 'GetByPrimaryKey
            RowConsultation("CBool32") = dsDefault.Db.GetBooleanNE(dataReader, 89) 'GetByPrimaryKey
            RowConsultation("CBool33") = dsDefault.Db.GetBooleanNE(dataReader, 90) 'GetByPrimaryKey
            RowConsultation("CBool34") = dsDefault.Db.GetBooleanNE(dataReader, 91) 'GetByPrimaryKey
            RowConsultation("CBool35") = dsDefault.Db.GetBooleanNE(dataReader, 92) 'GetByPrimaryKey
            RowConsultation("CBool36") = dsDefault.Db.GetBooleanNE(dataReader, 93) 'GetByPrimaryKey
            RowConsultation("CBool37") = dsDefault.Db.GetBooleanNE(dataReader, 94) 'GetByPrimaryKey
            RowConsultation("CBool38") = dsDefault.Db.GetBooleanNE(dataReader, 95) 'GetByPrimaryKey
            RowConsultation("CBool39") = dsDefault.Db.GetBooleanNE(dataReader, 96) 'GetByPrimaryKey
            RowConsultation("CBool40") = dsDefault.Db.GetBooleanNE(dataReader, 97) 'GetByPrimaryKey
            RowConsultation("CBool41") = dsDefault.Db.GetBooleanNE(dataReader, 98) 'GetByPrimaryKey
            RowConsultation("CBool42") = dsDefault.Db.GetBooleanNE(dataReader, 99) 'GetByPrimaryKey
            RowConsultation("CBool43") = dsDefault.Db.GetBooleanNE(dataReader, 100) 'GetByPrimaryKey
            RowConsultation("CBool44") = dsDefault.Db.GetBooleanNE(dataReader, 101) 'GetByPrimaryKey
            RowConsultation("CBool45") = dsDefault.Db.GetBooleanNE(dataReader, 102) 'GetByPrimaryKey
            RowConsultation("CBool46") = dsDefault.Db.GetBooleanNE(dataReader, 103) 'GetByPrimaryKey
            RowConsultation("CBool47") = dsDefault.Db.GetBooleanNE(dataReader, 104) 'GetByPrimaryKey
            RowConsultation("CBool48") = dsDefault.Db.GetBooleanNE(dataReader, 105) 'GetByPrimaryKey
            RowConsultation("CBool49") = dsDefault.Db.GetBooleanNE(dataReader, 106) 'GetByPrimaryKey
            ' CBool50 gives 77 + (50 - 20) = 107.
            RowConsultation("CBool50") = dsDefault.Db.GetBooleanNE(dataReader, 107) 'GetByPrimaryKey
            RowConsultation("CBool51") = dsDefault.Db.GetBooleanNE(dataReader, 108) 'GetByPrimaryKey
            RowConsultation("CBool52") = dsDefault.Db.GetBooleanNE(dataReader, 109) 'GetByPrimaryKey
            RowConsultation("CBool53") = dsDefault.Db.GetBooleanNE(dataReader, 110) 'GetByPrimaryKey
            RowConsultation("CBool54") = dsDefault.Db.GetBooleanNE(dataReader, 111) 'GetByPrimaryKey
            RowConsultation("CBool55") = dsDefault.Db.GetBooleanNE(dataReader, 112) 'GetByPrimaryKey
            RowConsultation("CBool56") = dsDefault.Db.GetBooleanNE(dataReader, 113) 'GetByPrimaryKey
            RowConsultation("CBool57") = dsDefault.Db.GetBooleanNE(dataReader, 114) 'GetByPrimaryKey
            RowConsultation("CBool58") = dsDefault.Db.GetBooleanNE(dataReader, 115) 'GetByPrimaryKey
            RowConsultation("CBool59") = dsDefault.Db.GetBooleanNE(dataReader, 116) 'GetByPrimaryKey
            RowConsultation("CBool60") = dsDefault.Db.GetBooleanNE(dataReader, 117) 'GetByPrimaryKey
            RowConsultation("CBool61") = dsDefault.Db.GetBooleanNE(dataReader, 118) 'GetByPrimaryKey
            RowConsultation("CBool62") = dsDefault.Db.GetBooleanNE(dataReader, 119) 'GetByPrimaryKey
            RowConsultation("CBool63") = dsDefault.Db.GetBooleanNE(dataReader, 120) 'GetByPrimaryKey
            RowConsultation("CBool64") = dsDefault.Db.GetBooleanNE(dataReader, 121) 'GetByPrimaryKey
            RowConsultation("CBool65") = dsDefault.Db.GetBooleanNE(dataReader, 122) 'GetByPrimaryKey
            RowConsultation("CBool66") = dsDefault.Db.GetBooleanNE(dataReader, 123) 'GetByPrimaryKey
            RowConsultation("CBool67") = dsDefault.Db.GetBooleanNE(dataReader, 124) 'GetByPrimaryKey
            RowConsultation("CBool68") = dsDefault.Db.GetBooleanNE(dataReader, 125) 'GetByPrimaryKey
            RowConsultation("CBool69") = dsDefault.Db.GetBooleanNE(dataReader, 126) 'GetByPrimaryKey
            ' CBool70 gives 77 + 50 = 127.
            RowConsultation("CBool70") = dsDefault.Db.GetBooleanNE(dataReader, 127) 'GetByPrimaryKey
            RowConsultation("CBool71") = dsDefault.Db.GetBooleanNE(dataReader, 128) 'GetByPrimaryKey
            RowConsultation("CBool72") = dsDefault.Db.GetBooleanNE(dataReader, 129) 'GetByPrimaryKey
            RowConsultation("CBool73") = dsDefault.Db.GetBooleanNE(dataReader, 130) 'GetByPrimaryKey
            RowConsultation("CBool74") = dsDefault.Db.GetBooleanNE(dataReader, 131) 'GetByPrimaryKey
            RowConsultation("CBool75") = dsDefault.Db.GetBooleanNE(dataReader, 132) 'GetByPrimaryKey
            RowConsultation("CBool76") = dsDefault.Db.GetBooleanNE(dataReader, 133) 'GetByPrimaryKey
            RowConsultation("CBool77") = dsDefault.Db.GetBooleanNE(dataReader, 134) 'GetByPrimaryKey
            RowConsultation("CBool78") = dsDefault.Db.GetBooleanNE(dataReader, 135) 'GetByPrimaryKey
            RowConsultation("CBool79") = dsDefault.Db.GetBooleanNE(dataReader, 136) 'GetByPrimaryKey
            RowConsultation("CBool80") = dsDefault.Db.GetBooleanNE(dataReader, 137) 'GetByPrimaryKey
            RowConsultation("CBool81") = dsDefault.Db.GetBooleanNE(dataReader, 138) 'GetByPrimaryKey
            RowConsultation("CBool82") = dsDefault.Db.GetBooleanNE(dataReader, 139) 'GetByPrimaryKey
            RowConsultation("CBool83") = dsDefault.Db.GetBooleanNE(dataReader, 140) 'GetByPrimaryKey
            RowConsultation("CBool84") = dsDefault.Db.GetBooleanNE(dataReader, 141) 'GetByPrimaryKey
            RowConsultation("CBool85") = dsDefault.Db.GetBooleanNE(dataReader, 142) 'GetByPrimaryKey
            RowConsultation("CBool86") = dsDefault.Db.GetBooleanNE(dataReader, 143) 'GetByPrimaryKey
            RowConsultation("CBool87") = dsDefault.Db.GetBooleanNE(dataReader, 144) 'GetByPrimaryKey
            ' CBool88 is read at 77 + 68 = 145. The extra space before [CBool89] in the SQL text
            ' does not affect ordinals, which count names, not spacing.
            RowConsultation("CBool88") = dsDefault.Db.GetBooleanNE(dataReader, 145) 'GetByPrimaryKey
            RowConsultation("CBool89") = dsDefault.Db.GetBooleanNE(dataReader, 146) 'GetByPrimaryKey
            RowConsultation("CBool90") = dsDefault.Db.GetBooleanNE(dataReader, 147) 'GetByPrimaryKey
            RowConsultation("CBool91") = dsDefault.Db.GetBooleanNE(dataReader, 148) 'GetByPrimaryKey
            RowConsultation("CBool92") = dsDefault.Db.GetBooleanNE(dataReader, 149) 'GetByPrimaryKey
            RowConsultation("CBool93") = dsDefault.Db.GetBooleanNE(dataReader, 150) 'GetByPrimaryKey
            RowConsultation("CBool94") = dsDefault.Db.GetBooleanNE(dataReader, 151) 'GetByPrimaryKey
            RowConsultation("CBool95") = dsDefault.Db.GetBooleanNE(dataReader, 152) 'GetByPrimaryKey
            RowConsultation("CBool96") = dsDefault.Db.GetBooleanNE(dataReader, 153) 'GetByPrimaryKey
            RowConsultation("CBool97") = dsDefault.Db.GetBooleanNE(dataReader, 154) 'GetByPrimaryKey
            RowConsultation("CBool98") = dsDefault.Db.GetBooleanNE(dataReader, 155) 'GetByPrimaryKey
            RowConsultation("CBool99") = dsDefault.Db.GetBooleanNE(dataReader, 156) 'GetByPrimaryKey
            RowConsultation("CBool100") = dsDefault.Db.GetBooleanNE(dataReader, 157) 'GetByPrimaryKey
            RowConsultation("CBool101") = dsDefault.Db.GetBooleanNE(dataReader, 158) 'GetByPrimaryKey
            RowConsultation("CBool102") = dsDefault.Db.GetBooleanNE(dataReader, 159) 'GetByPrimaryKey
            RowConsultation("CBool103") = dsDefault.Db.GetBooleanNE(dataReader, 160) 'GetByPrimaryKey
            RowConsultation("CBool104") = dsDefault.Db.GetBooleanNE(dataReader, 161) 'GetByPrimaryKey
            RowConsultation("CBool105") = dsDefault.Db.GetBooleanNE(dataReader, 162) 'GetByPrimaryKey
            RowConsultation("CBool106") = dsDefault.Db.GetBooleanNE(dataReader, 163) 'GetByPrimaryKey
            RowConsultation("CBool107") = dsDefault.Db.GetBooleanNE(dataReader, 164) 'GetByPrimaryKey
            RowConsultation("CBool108") = dsDefault.Db.GetBooleanNE(dataReader, 165) 'GetByPrimaryKey
            RowConsultation("CBool109") = dsDefault.Db.GetBooleanNE(dataReader, 166) 'GetByPrimaryKey
            ' CBool110 is 77 + 90 = 167, and the run carries on to CBool119 at 176, just before
            ' the key column.
            RowConsultation("CBool110") = dsDefault.Db.GetBooleanNE(dataReader, 167) 'GetByPrimaryKey
            RowConsultation("CBool111") = dsDefault.Db.GetBooleanNE(dataReader, 168) 'GetByPrimaryKey
            RowConsultation("CBool112") = dsDefault.Db.GetBooleanNE(dataReader, 169) 'GetByPrimaryKey
            RowConsultation("CBool113") = dsDefault.Db.GetBooleanNE(dataReader, 170) 'GetByPrimaryKey
            RowConsultation("CBool114") = dsDefault.Db.GetBooleanNE(dataReader, 171) 'GetByPrimaryKey
            RowConsultation("CBool115") = dsDefault.Db.GetBooleanNE(dataReader, 172) 'GetByPrimaryKey
            RowConsultation("CBool116") = dsDefault.Db.GetBooleanNE(dataReader, 173) 'GetByPrimaryKey
            RowConsultation("CBool117") = dsDefault.Db.GetBooleanNE(dataReader, 174) 'GetByPrimaryKey
            RowConsultation("CBool118") = dsDefault.Db.GetBooleanNE(dataReader, 175) 'GetByPrimaryKey
            RowConsultation("CBool119") = dsDefault.Db.GetBooleanNE(dataReader, 176) 'GetByPrimaryKey
            ' The key column comes back at ordinal 177 and is written over the same field that
            ' supplied the parameter. Because the WHERE clause matched on equality, the stored
            ' GUID equals the one already in the row.
            RowConsultation("ConsultationGUID") = dsDefault.Db.GetGuidNE(dataReader, 177) 'GetByPrimaryKey
            ' The low-numbered CNumeric1-15 come after the higher CNumeric16-70 in the select
            ' list, so their ordinals are larger: 178 + (n - 1), giving 178 for CNumeric1 and 192
            ' for CNumeric15. The number in a column's name never decides its ordinal; only its
            ' position in the SELECT text does.
            RowConsultation("CNumeric1") = dsDefault.Db.GetDecimalNE(dataReader, 178) 'GetByPrimaryKey
            RowConsultation("CNumeric2") = dsDefault.Db.GetDecimalNE(dataReader, 179) 'GetByPrimaryKey
            RowConsultation("CNumeric3") = dsDefault.Db.GetDecimalNE(dataReader, 180) 'GetByPrimaryKey
            RowConsultation("CNumeric4") = dsDefault.Db.GetDecimalNE(dataReader, 181) 'GetByPrimaryKey
            RowConsultation("CNumeric5") = dsDefault.Db.GetDecimalNE(dataReader, 182) 'GetByPrimaryKey
            RowConsultation("CNumeric6") = dsDefault.Db.GetDecimalNE(dataReader, 183) 'GetByPrimaryKey
            RowConsultation("CNumeric7") = dsDefault.Db.GetDecimalNE(dataReader, 184) 'GetByPrimaryKey
            RowConsultation("CNumeric8") = dsDefault.Db.GetDecimalNE(dataReader, 185) 'GetByPrimaryKey
            RowConsultation("CNumeric9") = dsDefault.Db.GetDecimalNE(dataReader, 186) 'GetByPrimaryKey
            RowConsultation("CNumeric10") = dsDefault.Db.GetDecimalNE(dataReader, 187) 'GetByPrimaryKey
            RowConsultation("CNumeric11") = dsDefault.Db.GetDecimalNE(dataReader, 188) 'GetByPrimaryKey
            RowConsultation("CNumeric12") = dsDefault.Db.GetDecimalNE(dataReader, 189) 'GetByPrimaryKey
            RowConsultation("CNumeric13") = dsDefault.Db.GetDecimalNE(dataReader, 190) 'GetByPrimaryKey
            RowConsultation("CNumeric14") = dsDefault.Db.GetDecimalNE(dataReader, 191) 'GetByPrimaryKey
            RowConsultation("CNumeric15") = dsDefault.Db.GetDecimalNE(dataReader, 192) 'GetByPrimaryKey
            ' CText1-20 use 193 + (n - 1), so CText1 is 193 and CText20 is 212; every text column
            ' is read with GetStringNE.
            RowConsultation("CText1") = dsDefault.Db.GetStringNE(dataReader, 193) 'GetByPrimaryKey
            RowConsultation("CText2") = dsDefault.Db.GetStringNE(dataReader, 194) 'GetByPrimaryKey
            RowConsultation("CText3") = dsDefault.Db.GetStringNE(dataReader, 195) 'GetByPrimaryKey
            RowConsultation("CText4") = dsDefault.Db.GetStringNE(dataReader, 196) 'GetByPrimaryKey
            RowConsultation("CText5") = dsDefault.Db.GetStringNE(dataReader, 197) 'GetByPrimaryKey
            RowConsultation("CText6") = dsDefault.Db.GetStringNE(dataReader, 198) 'GetByPrimaryKey
            RowConsultation("CText7") = dsDefault.Db.GetStringNE(dataReader, 199) 'GetByPrimaryKey
            RowConsultation("CText8") = dsDefault.Db.GetStringNE(dataReader, 200) 'GetByPrimaryKey
            RowConsultation("CText9") = dsDefault.Db.GetStringNE(dataReader, 201) 'GetByPrimaryKey
            RowConsultation("CText10") = dsDefault.Db.GetStringNE(dataReader, 202) 'GetByPrimaryKey
            RowConsultation("CText11") = dsDefault.Db.GetStringNE(dataReader, 203) 'GetByPrimaryKey
            RowConsultation("CText12") = dsDefault.Db.GetStringNE(dataReader, 204) 'GetByPrimaryKey
            RowConsultation("CText13") = dsDefault.Db.GetStringNE(dataReader, 205) 'GetByPrimaryKey
            RowConsultation("CText14") = dsDefault.Db.GetStringNE(dataReader, 206) 'GetByPrimaryKey
            RowConsultation("CText15") = dsDefault.Db.GetStringNE(dataReader, 207) 'GetByPrimaryKey
            ' CText16 is 193 + 15 = 208.
            RowConsultation("CText16") = dsDefault.Db.GetStringNE(dataReader, 208) 'GetByPrimaryKey
            RowConsultation("CText17") = dsDefault.Db.GetStringNE(dataReader, 209) 'GetByPrimaryKey
            RowConsultation("CText18") = dsDefault.Db.GetStringNE(dataReader, 210) 'GetByPrimaryKey
            RowConsultation("CText19") = dsDefault.Db.GetStringNE(dataReader, 211) 'GetByPrimaryKey
            RowConsultation("CText20") = dsDefault.Db.GetStringNE(dataReader, 212) 'GetByPrimaryKey
            ' CBool1-10 follow at 213 + (n - 1), so CBool1 is 213 and CBool10 is 222.
            RowConsultation("CBool1") = dsDefault.Db.GetBooleanNE(dataReader, 213) 'GetByPrimaryKey
            RowConsultation("CBool2") = dsDefault.Db.GetBooleanNE(dataReader, 214) 'GetByPrimaryKey
            RowConsultation("CBool3") = dsDefault.Db.GetBooleanNE(dataReader, 215) 'GetByPrimaryKey
            RowConsultation("CBool4") = dsDefault.Db.GetBooleanNE(dataReader, 216) 'GetByPrimaryKey
            RowConsultation("CBool5") = dsDefault.Db.GetBooleanNE(dataReader, 217) 'GetByPrimaryKey
            ' CBool6 is 213 + 5 = 218.
            RowConsultation("CBool6") = dsDefault.Db.GetBooleanNE(dataReader, 218) 'GetByPrimaryKey
            RowConsultation("CBool7") = dsDefault.Db.GetBooleanNE(dataReader, 219) 'GetByPrimaryKey
            RowConsultation("CBool8") = dsDefault.Db.GetBooleanNE(dataReader, 220) 'GetByPrimaryKey
            RowConsultation("CBool9") = dsDefault.Db.GetBooleanNE(dataReader, 221) 'GetByPrimaryKey
            RowConsultation("CBool10") = dsDefault.Db.GetBooleanNE(dataReader, 222) 'GetByPrimaryKey
            ' CText21-65 resume the text columns at 223 + (n - 21), so 45 columns run from 223 to
            ' 267; for example, CText40 is 223 + 19 = 242.
            RowConsultation("CText21") = dsDefault.Db.GetStringNE(dataReader, 223) 'GetByPrimaryKey
            RowConsultation("CText22") = dsDefault.Db.GetStringNE(dataReader, 224) 'GetByPrimaryKey
            RowConsultation("CText23") = dsDefault.Db.GetStringNE(dataReader, 225) 'GetByPrimaryKey
            RowConsultation("CText24") = dsDefault.Db.GetStringNE(dataReader, 226) 'GetByPrimaryKey
            RowConsultation("CText25") = dsDefault.Db.GetStringNE(dataReader, 227) 'GetByPrimaryKey
            RowConsultation("CText26") = dsDefault.Db.GetStringNE(dataReader, 228) 'GetByPrimaryKey
            RowConsultation("CText27") = dsDefault.Db.GetStringNE(dataReader, 229) 'GetByPrimaryKey
            RowConsultation("CText28") = dsDefault.Db.GetStringNE(dataReader, 230) 'GetByPrimaryKey
            RowConsultation("CText29") = dsDefault.Db.GetStringNE(dataReader, 231) 'GetByPrimaryKey
            RowConsultation("CText30") = dsDefault.Db.GetStringNE(dataReader, 232) 'GetByPrimaryKey
            RowConsultation("CText31") = dsDefault.Db.GetStringNE(dataReader, 233) 'GetByPrimaryKey
            RowConsultation("CText32") = dsDefault.Db.GetStringNE(dataReader, 234) 'GetByPrimaryKey
            RowConsultation("CText33") = dsDefault.Db.GetStringNE(dataReader, 235) 'GetByPrimaryKey
            RowConsultation("CText34") = dsDefault.Db.GetStringNE(dataReader, 236) 'GetByPrimaryKey
            RowConsultation("CText35") = dsDefault.Db.GetStringNE(dataReader, 237) 'GetByPrimaryKey
            RowConsultation("CText36") = dsDefault.Db.GetStringNE(dataReader, 238) 'GetByPrimaryKey
            RowConsultation("CText37") = dsDefault.Db.GetStringNE(dataReader, 239) 'GetByPrimaryKey
            RowConsultation("CText38") = dsDefault.Db.GetStringNE(dataReader, 240) 'GetByPrimaryKey
            RowConsultation("CText39") = dsDefault.Db.GetStringNE(dataReader, 241) 'GetByPrimaryKey
            RowConsultation("CText40") = dsDefault.Db.GetStringNE(dataReader, 242) 'GetByPrimaryKey
            RowConsultation("CText41") = dsDefault.Db.GetStringNE(dataReader, 243) 'GetByPrimaryKey
            RowConsultation("CText42") = dsDefault.Db.GetStringNE(dataReader, 244) 'GetByPrimaryKey
            RowConsultation("CText43") = dsDefault.Db.GetStringNE(dataReader, 245) 'GetByPrimaryKey
            RowConsultation("CText44") = dsDefault.Db.GetStringNE(dataReader, 246) 'GetByPrimaryKey
            RowConsultation("CText45") = dsDefault.Db.GetStringNE(dataReader, 247) 'GetByPrimaryKey
            ' CText46 is 223 + 25 = 248.
            RowConsultation("CText46") = dsDefault.Db.GetStringNE(dataReader, 248) 'GetByPrimaryKey
            RowConsultation("CText47") = dsDefault.Db.GetStringNE(dataReader, 249) 'GetByPrimaryKey
            RowConsultation("CText48") = dsDefault.Db.GetStringNE(dataReader, 250) 'GetByPrimaryKey
            RowConsultation("CText49") = dsDefault.Db.GetStringNE(dataReader, 251) 'GetByPrimaryKey
            RowConsultation("CText50") = dsDefault.Db.GetStringNE(dataReader, 252) 'GetByPrimaryKey
            RowConsultation("CText51") = dsDefault.Db.GetStringNE(dataReader, 253) 'GetByPrimaryKey
            RowConsultation("CText52") = dsDefault.Db.GetStringNE(dataReader, 254) 'GetByPrimaryKey
            RowConsultation("CText53") = dsDefault.Db.GetStringNE(dataReader, 255) 'GetByPrimaryKey
            RowConsultation("CText54") = dsDefault.Db.GetStringNE(dataReader, 256) 'GetByPrimaryKey
            RowConsultation("CText55") = dsDefault.Db.GetStringNE(dataReader, 257) 'GetByPrimaryKey
            RowConsultation("CText56") = dsDefault.Db.GetStringNE(dataReader, 258) 'GetByPrimaryKey
            RowConsultation("CText57") = dsDefault.Db.GetStringNE(dataReader, 259) 'GetByPrimaryKey
            RowConsultation("CText58") = dsDefault.Db.GetStringNE(dataReader, 260) 'GetByPrimaryKey
            RowConsultation("CText59") = dsDefault.Db.GetStringNE(dataReader, 261) 'GetByPrimaryKey
            RowConsultation("CText60") = dsDefault.Db.GetStringNE(dataReader, 262) 'GetByPrimaryKey
            RowConsultation("CText61") = dsDefault.Db.GetStringNE(dataReader, 263) 'GetByPrimaryKey
            RowConsultation("CText62") = dsDefault.Db.GetStringNE(dataReader, 264) 'GetByPrimaryKey
            RowConsultation("CText63") = dsDefault.Db.GetStringNE(dataReader, 265) 'GetByPrimaryKey
            RowConsultation("CText64") = dsDefault.Db.GetStringNE(dataReader, 266) 'GetByPrimaryKey
            ' CText65 closes the text run at 223 + 44 = 267.
            RowConsultation("CText65") = dsDefault.Db.GetStringNE(dataReader, 267) 'GetByPrimaryKey
            ' CBool11-19 are the last nine names in the select list, at 268 + (n - 11), so CBool19
            ' reads ordinal 276, the final one of the 277 selected. A column added at the end of
            ' the SELECT would take ordinal 277 and would need a matching assignment after this
            ' run.
            RowConsultation("CBool11") = dsDefault.Db.GetBooleanNE(dataReader, 268) 'GetByPrimaryKey
            RowConsultation("CBool12") = dsDefault.Db.GetBooleanNE(dataReader, 269) 'GetByPrimaryKey
            RowConsultation("CBool13") = dsDefault.Db.GetBooleanNE(dataReader, 270) 'GetByPrimaryKey
            RowConsultation("CBool14") = dsDefault.Db.GetBooleanNE(dataReader, 271) 'GetByPrimaryKey
            RowConsultation("CBool15") = dsDefault.Db.GetBooleanNE(dataReader, 272) 'GetByPrimaryKey
            RowConsultation("CBool16") = dsDefault.Db.GetBooleanNE(dataReader, 273) 'GetByPrimaryKey
            RowConsultation("CBool17") = dsDefault.Db.GetBooleanNE(dataReader, 274) 'GetByPrimaryKey
            RowConsultation("CBool18") = dsDefault.Db.GetBooleanNE(dataReader, 275) 'GetByPrimaryKey
            RowConsultation("CBool19") = dsDefault.Db.GetBooleanNE(dataReader, 276) 'GetByPrimaryKey
            ' sMode25 receives the current Gx_mode. After the next two assignments, Gx_mode holds
            ' the same value it had before this block, and sMode25 keeps a copy of it. This
            ' happens only on the found path.
            sMode25 = Gx_mode
            ' StatementType.Select is set here and replaced on the very next line, so no later
            ' code in this method sees Gx_mode as Select.
            Gx_mode = StatementType.Select
            ' Restoring from sMode25 leaves Gx_mode as it was on entry to the found branch.
            Gx_mode = sMode25
        Else
            ' On a miss only the flag changes: every field of RowConsultation, including data put
            ' there by an earlier call, keeps its previous value. The outcome must therefore be
            ' judged from RcdFound25, not from the row contents.
            RcdFound25 = 0
        End If
        ' Close is reached on both the found and the not-found branch, after the last read at
        ' ordinal 276. Every read of the reader must stay above this line, because the reader is
        ' closed here before the method returns.
        dataReader.Close()
    End Sub

End Class
End Namespace
