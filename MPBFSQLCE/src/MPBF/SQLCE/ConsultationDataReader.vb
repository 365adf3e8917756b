' Reads rows of the Consultation table from a SQL Server Compact database through the Deklarit
' data layer and hands them to callers as forward-only IDataReader objects. Each Open method first
' runs init_reader, which releases whatever the instance opened before and builds a fresh
' DataStore. It then takes a connection, builds a SELECT with the same fixed column list, and
' executes it with CommandBehavior.CloseConnection. The instance keeps the command, connection and
' reader in fields, so it holds one open reader at a time, and opening again closes the previous
' reader. Dispose or Close releases the reader, the connection and the DataStore in that order,
' and the instance can be opened again afterwards.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE
''' <summary>
''' Callers should release each reader through this class with Close, Dispose or a Using block, not
''' only by closing the returned reader, because the DataStore is disposed only in Cleanup.
''' </summary>
Public Class ConsultationDataReader
    Implements IDisposable
    Private scmdbuf As String
    ''' <summary>
    ''' True once Dispose has run for the current DataStore. init_reader sets it back to False, so
    ''' Dispose acts once per opened reader and repeated Close or Dispose calls do nothing.
    ''' </summary>
    Private m_Disposed As Boolean

    ''' <summary>
    ''' A new one is built on every open. Dispose does not clear this field, so the Nothing check in
    ''' init_reader only shows that an earlier open happened, and m_Disposed decides whether
    ''' anything is released again.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmConsultationSelect5 As ReadWriteCommand
    ''' <summary>
    ''' The same object that is returned to the caller, kept so Dispose can close it.
    ''' </summary>
    Private ConsultationSelect5 As IDataReader

    ''' <summary>
    ''' No database work happens here; the DataStore and connection are created only when one of the
    ''' Open methods runs.
    ''' </summary>
    Public Sub New()
    End Sub

    Private Sub init_reader()
        ' Releases a reader left from an earlier open before the fields are replaced. If the
        ' caller already closed this instance, m_Disposed is True and this call does nothing, so
        ' nothing is closed twice.
        If dsDefault IsNot Nothing Then Dispose()
        ' Clears the flag so the next Dispose will release the reader about to be opened.
        Initialize()

        ' Takes the SQL Server Compact handler, the configured connection string and the
        ' transaction slot name. A new store is needed each time because Cleanup disposed the
        ' previous one.
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Returns every Consultation row ordered by ConsultationGUID. The reader stays usable until
    ''' the caller closes it or calls any Open method, Close or Dispose on this instance, since each
    ''' of these closes it.
    ''' </summary>
    Public Function Open() As IDataReader

        init_reader()

        ' Comes from the freshly built DataStore, so each open works on its own connection.
        connDefault = dsDefault.GetReadWriteConnection

        ' The column order fixes the ordinals callers read by, and it is the same in all three
        ' queries. The 21 columns CBool120 to CBool140 sit at ordinals 0 to 20, and CNumeric16 to
        ' CNumeric70 at 21 to 75. AppointmentGUID is at 76, CBool20 to CBool119 at 77 to 176, and
        ' ConsultationGUID at 177. CNumeric1 to 15, CText1 to 20, CBool1 to 10, CText21 to 65 and
        ' CBool11 to 19 follow, 277 columns in all. Inserting or moving a column shifts every
        ' later ordinal, so keep the three lists identical.
        Dim sqlText As String = " SELECT " &
            "TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49],  TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19]" &
            " FROM [Consultation] TM1" &
            " ORDER BY TM1.[ConsultationGUID] "
        cmConsultationSelect5 = connDefault.GetNewCommand(sqlText, False)


        ' CloseConnection makes closing the reader also close its connection, so a caller that
        ' only closes the returned reader still frees the connection; the DataStore stays alive
        ' until Dispose or Close.
        ConsultationSelect5 = cmConsultationSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return ConsultationSelect5
    End Function

    ''' <summary>
    ''' Returns the Consultation rows whose ConsultationGUID equals the argument; a GUID with no
    ''' match yields a reader with no rows rather than an error.
    ''' </summary>
    Public Function OpenByConsultationGUID(ByVal consultationGUID As Guid) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        ' Same columns and ordinals as Open, with one positional ? placeholder that parameter
        ' index 0 fills.
        Dim sqlText As String = " SELECT " &
            "TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49],  TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19]" &
            " FROM [Consultation] TM1" &
            " WHERE TM1.[ConsultationGUID] = ?" &
            " ORDER BY TM1.[ConsultationGUID] "
        cmConsultationSelect5 = connDefault.GetNewCommand(sqlText, False)
        ' Adds the parameter only when the command has none, so a command that already carries one
        ' does not get a second and index 0 still refers to the single parameter.
        If cmConsultationSelect5.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("ConsultationGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Sets the value by index 0, the position the single ? placeholder takes.
        cmConsultationSelect5.SetParameterGuid(0, consultationGUID)

        ConsultationSelect5 = cmConsultationSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return ConsultationSelect5
    End Function

    ''' <summary>
    ''' Returns every consultation whose AppointmentGUID equals the argument, in ConsultationGUID
    ''' order; no match yields an empty reader.
    ''' </summary>
    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As Guid) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        Dim sqlText As String = " SELECT " &
            "TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49],  TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19]" &
            " FROM [Consultation] TM1" &
            " WHERE TM1.[AppointmentGUID] = ?" &
            " ORDER BY TM1.[ConsultationGUID] "
        cmConsultationSelect5 = connDefault.GetNewCommand(sqlText, False)
        ' Same guard as in OpenByConsultationGUID, keeping exactly one parameter at index 0.
        If cmConsultationSelect5.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
        End If
        cmConsultationSelect5.SetParameterGuid(0, appointmentGUID)

        ConsultationSelect5 = cmConsultationSelect5.ExecuteReader(CommandBehavior.CloseConnection)

        Return ConsultationSelect5
    End Function

    ''' <summary>
    ''' Sets the flag before releasing anything, so a second call, including the one from
    ''' init_reader, does nothing. The nested Try/Finally blocks let each later step run even when
    ''' an earlier one throws. A failing reader Close still lets the connection close and the
    ''' DataStore be disposed, and the exception propagates once those steps have run.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ConsultationSelect5 IsNot Nothing Then ConsultationSelect5.Close()
            Finally
                Try
                    ' CloseConnection on the reader normally closes the connection already; this
                    ' call also covers a connection opened without a reader being created, such as
                    ' when ExecuteReader threw.
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same as Dispose. Afterwards any Open method may be called again, since init_reader builds a
    ''' new DataStore.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' Releases the DataStore built by init_reader. It runs last in Dispose, after the reader and
    ''' the connection obtained from the store are closed.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' Resets the per-open state; init_reader calls it after releasing the previous reader, so that
    ''' the next Dispose acts again.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
