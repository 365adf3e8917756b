' Initialize puts the client history adapter into a known starting state before it does any work.
' It first obtains two resource managers: the shared Deklarit.Utils instance and one that reads
' the "Tables" resources from this assembly. It then resets the counters, the command buffer and
' the flags. Every per-column "Original" holder gets its own new Object: 90 numeric, 80 text, 115
' boolean and 40 date columns, plus the client GUID. As its last step, the method reads a
' transaction from a thread data slot, and only when no transaction is already assigned.
Imports System.Data.SqlClient
Imports System.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter
    Implements IDataAdapter, IClientHistoryDataAdapter

    ''' <summary>
    ''' Each field is assigned explicitly rather than left at its default, so calling this again
    ''' clears values left by an earlier use. The one exception is Transaction, which is kept
    ''' whenever it already holds a value.
    ''' </summary>
    Private Sub Initialize()
        ' Init DataAdapter Properties
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' The base name "Tables" is resolved against the assembly that contains this code, not the
        ' caller's assembly. Creating the manager does not check that the resources exist. A
        ' missing resource set only shows up later, as a MissingManifestResourceException from a
        ' lookup call.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' This counter starts at zero so that no result from an earlier run of this instance is
        ' read as current.
        RcdFound21 = 0
        ' The command buffer starts as an empty string rather than Nothing, so code that appends
        ' to it or tests its length does not meet a null reference.
        scmdbuf = ""
        ' The record count starts at zero, so a count is built only from work done after this
        ' reset.
        recordCount = 0
        ' The remove flag starts False. Nothing is treated as pending removal until code sets it
        ' again.
        _Gxremove = False
        ' Each Original holder receives a distinct new Object instead of Nothing. A bare Object
        ' compares equal only to itself, so Equals against any real column value, Nothing or
        ' DBNull gives False until a real value is stored in the holder. The same pattern repeats
        ' for every column group below.
        m__HNumeric1Original = New Object
        m__HNumeric2Original = New Object
        m__HNumeric3Original = New Object
        m__HNumeric4Original = New Object
        m__HNumeric5Original = New Object
        m__HNumeric6Original = New Object
        m__HNumeric7Original = New Object
        m__HNumeric8Original = New Object
        m__HNumeric9Original = New Object
        m__HNumeric10Original = New Object
        ' The 40 text holders numbered 1 to 40 follow the same rule. Each gets its own instance,
        ' so two holders never share one placeholder.
        m__HText1Original = New Object
        m__HText2Original = New Object
        m__HText3Original = New Object
        m__HText4Original = New Object
        m__HText5Original = New Object
        m__HText6Original = New Object
        m__HText7Original = New Object
        m__HText8Original = New Object
        m__HText9Original = New Object
        m__HText10Original = New Object
        m__HText11Original = New Object
        m__HText12Original = New Object
        m__HText13Original = New Object
        m__HText14Original = New Object
        m__HText15Original = New Object
        m__HText16Original = New Object
        m__HText17Original = New Object
        m__HText18Original = New Object
        m__HText19Original = New Object
        m__HText20Original = New Object
        m__HText21Original = New Object
        m__HText22Original = New Object
        m__HText23Original = New Object
        m__HText24Original = New Object
        m__HText25Original = New Object
        m__HText26Original = New Object
        m__HText27Original = New Object
        m__HText28Original = New Object
        m__HText29Original = New Object
        m__HText30Original = New Object
        m__HText31Original = New Object
        m__HText32Original = New Object
        m__HText33Original = New Object
        m__HText34Original = New Object
        m__HText35Original = New Object
        m__HText36Original = New Object
        m__HText37Original = New Object
        m__HText38Original = New Object
        m__HText39Original = New Object
        m__HText40Original = New Object
        ' The boolean holders run from 1 to 115, all in one block. A fresh Object is not a
        ' Boolean, so until a real value is stored, casting a holder to Boolean throws
        ' InvalidCastException.
        m__HBool1Original = New Object
        m__HBool2Original = New Object
        m__HBool3Original = New Object
        m__HBool4Original = New Object
        m__HBool5Original = New Object
        m__HBool6Original = New Object
        m__HBool7Original = New Object
        m__HBool8Original = New Object
        m__HBool9Original = New Object
        m__HBool10Original = New Object
        m__HBool11Original = New Object
        m__HBool12Original = New Object
        m__HBool13Original = New Object
        m__HBool14Original = New Object
        m__HBool15Original = New Object
        m__HBool16Original = New Object
        m__HBool17Original = New Object
        m__HBool18Original = New Object
        m__HBool19Original = New Object
        m__HBool20Original = New Object
        m__HBool21Original = New Object
        m__HBool22Original = New Object
        m__HBool23Original = New Object
        m__HBool24Original = New Object
        m__HBool25Original = New Object
        m__HBool26Original = New Object
        m__HBool27Original = New Object
        m__HBool28Original = New Object
        m__HBool29Original = New Object
        m__HBool30Original = New Object
        m__HBool31Original = New Object
        m__HBool32Original = New Object
        m__HBool33Original = New Object
        m__HBool34Original = New Object
        m__HBool35Original = New Object
        m__HBool36Original = New Object
        m__HBool37Original = New Object
        m__HBool38Original = New Object
        m__HBool39Original = New Object
        m__HBool40Original = New Object
        m__HBool41Original = New Object
        m__HBool42Original = New Object
        m__HBool43Original = New Object
        m__HBool44Original = New Object
        m__HBool45Original = New Object
        m__HBool46Original = New Object
        m__HBool47Original = New Object
        m__HBool48Original = New Object
        m__HBool49Original = New Object
        m__HBool50Original = New Object
        m__HBool51Original = New Object
        m__HBool52Original = New Object
        m__HBool53Original = New Object
        m__HBool54Original = New Object
        m__HBool55Original = New Object
        m__HBool56Original = New Object
        m__HBool57Original = New Object
        m__HBool58Original = New Object
        m__HBool59Original = New Object
        m__HBool60Original = New Object
        m__HBool61Original = New Object
        m__HBool62Original = New Object
        m__HBool63Original = New Object
        m__HBool64Original = New Object
        m__HBool65Original = New Object
        m__HBool66Original = New Object
        m__HBool67Original = New Object
        m__HBool68Original = New Object
        m__HBool69Original = New Object
        m__HBool70Original = New Object
        m__HBool71Original = New Object
        m__HBool72Original = New Object
        m__HBool73Original = New Object
        m__HBool74Original = New Object
        m__HBool75Original = New Object
        m__HBool76Original = New Object
        m__HBool77Original = New Object
        m__HBool78Original = New Object
        m__HBool79Original = New Object
        m__HBool80Original = New Object
        m__HBool81Original = New Object
        m__HBool82Original = New Object
        m__HBool83Original = New Object
        m__HBool84Original = New Object
        m__HBool85Original = New Object
        m__HBool86Original = New Object
        m__HBool87Original = New Object
        m__HBool88Original = New Object
        m__HBool89Original = New Object
        m__HBool90Original = New Object
        m__HBool91Original = New Object
        m__HBool92Original = New Object
        m__HBool93Original = New Object
        m__HBool94Original = New Object
        m__HBool95Original = New Object
        m__HBool96Original = New Object
        m__HBool97Original = New Object
        m__HBool98Original = New Object
        m__HBool99Original = New Object
        m__HBool100Original = New Object
        m__HBool101Original = New Object
        m__HBool102Original = New Object
        m__HBool103Original = New Object
        m__HBool104Original = New Object
        m__HBool105Original = New Object
        m__HBool106Original = New Object
        m__HBool107Original = New Object
        m__HBool108Original = New Object
        m__HBool109Original = New Object
        m__HBool110Original = New Object
        m__HBool111Original = New Object
        m__HBool112Original = New Object
        m__HBool113Original = New Object
        m__HBool114Original = New Object
        m__HBool115Original = New Object
        ' The numeric holders 11 to 90 continue the series that began with 1 to 10 above, giving
        ' 90 numeric holders in all, each with its own placeholder.
        m__HNumeric11Original = New Object
        m__HNumeric12Original = New Object
        m__HNumeric13Original = New Object
        m__HNumeric14Original = New Object
        m__HNumeric15Original = New Object
        m__HNumeric16Original = New Object
        m__HNumeric17Original = New Object
        m__HNumeric18Original = New Object
        m__HNumeric19Original = New Object
        m__HNumeric20Original = New Object
        m__HNumeric21Original = New Object
        m__HNumeric22Original = New Object
        m__HNumeric23Original = New Object
        m__HNumeric24Original = New Object
        m__HNumeric25Original = New Object
        m__HNumeric26Original = New Object
        m__HNumeric27Original = New Object
        m__HNumeric28Original = New Object
        m__HNumeric29Original = New Object
        m__HNumeric30Original = New Object
        m__HNumeric31Original = New Object
        m__HNumeric32Original = New Object
        m__HNumeric33Original = New Object
        m__HNumeric34Original = New Object
        m__HNumeric35Original = New Object
        m__HNumeric36Original = New Object
        m__HNumeric37Original = New Object
        m__HNumeric38Original = New Object
        m__HNumeric39Original = New Object
        m__HNumeric40Original = New Object
        m__HNumeric41Original = New Object
        m__HNumeric42Original = New Object
        m__HNumeric43Original = New Object
        m__HNumeric44Original = New Object
        m__HNumeric45Original = New Object
        m__HNumeric46Original = New Object
        m__HNumeric47Original = New Object
        m__HNumeric48Original = New Object
        m__HNumeric49Original = New Object
        m__HNumeric50Original = New Object
        m__HNumeric51Original = New Object
        m__HNumeric52Original = New Object
        m__HNumeric53Original = New Object
        m__HNumeric54Original = New Object
        m__HNumeric55Original = New Object
        m__HNumeric56Original = New Object
        m__HNumeric57Original = New Object
        m__HNumeric58Original = New Object
        m__HNumeric59Original = New Object
        m__HNumeric60Original = New Object
        m__HNumeric61Original = New Object
        m__HNumeric62Original = New Object
        m__HNumeric63Original = New Object
        m__HNumeric64Original = New Object
        m__HNumeric65Original = New Object
        m__HNumeric66Original = New Object
        m__HNumeric67Original = New Object
        m__HNumeric68Original = New Object
        m__HNumeric69Original = New Object
        m__HNumeric70Original = New Object
        m__HNumeric71Original = New Object
        m__HNumeric72Original = New Object
        m__HNumeric73Original = New Object
        m__HNumeric74Original = New Object
        m__HNumeric75Original = New Object
        m__HNumeric76Original = New Object
        m__HNumeric77Original = New Object
        m__HNumeric78Original = New Object
        m__HNumeric79Original = New Object
        m__HNumeric80Original = New Object
        m__HNumeric81Original = New Object
        m__HNumeric82Original = New Object
        m__HNumeric83Original = New Object
        m__HNumeric84Original = New Object
        m__HNumeric85Original = New Object
        m__HNumeric86Original = New Object
        m__HNumeric87Original = New Object
        m__HNumeric88Original = New Object
        m__HNumeric89Original = New Object
        m__HNumeric90Original = New Object
        ' The text holders 41 to 80 continue the series from 1 to 40 above, for 80 text holders in
        ' total.
        m__HText41Original = New Object
        m__HText42Original = New Object
        m__HText43Original = New Object
        m__HText44Original = New Object
        m__HText45Original = New Object
        m__HText46Original = New Object
        m__HText47Original = New Object
        m__HText48Original = New Object
        m__HText49Original = New Object
        m__HText50Original = New Object
        m__HText51Original = New Object
        m__HText52Original = New Object
        m__HText53Original = New Object
        m__HText54Original = New Object
        m__HText55Original = New Object
        m__HText56Original = New Object
        m__HText57Original = New Object
        m__HText58Original = New Object
        m__HText59Original = New Object
        m__HText60Original = New Object
        m__HText61Original = New Object
        m__HText62Original = New Object
        m__HText63Original = New Object
        m__HText64Original = New Object
        m__HText65Original = New Object
        m__HText66Original = New Object
        m__HText67Original = New Object
        m__HText68Original = New Object
        m__HText69Original = New Object
        m__HText70Original = New Object
        m__HText71Original = New Object
        m__HText72Original = New Object
        m__HText73Original = New Object
        m__HText74Original = New Object
        m__HText75Original = New Object
        m__HText76Original = New Object
        m__HText77Original = New Object
        m__HText78Original = New Object
        m__HText79Original = New Object
        m__HText80Original = New Object
        ' The 40 date holders get the same kind of placeholder. Like the boolean holders, a cast
        ' to Date fails until a real value is stored.
        m__HDate1Original = New Object
        m__HDate2Original = New Object
        m__HDate3Original = New Object
        m__HDate4Original = New Object
        m__HDate5Original = New Object
        m__HDate6Original = New Object
        m__HDate7Original = New Object
        m__HDate8Original = New Object
        m__HDate9Original = New Object
        m__HDate10Original = New Object
        m__HDate11Original = New Object
        m__HDate12Original = New Object
        m__HDate13Original = New Object
        m__HDate14Original = New Object
        m__HDate15Original = New Object
        m__HDate16Original = New Object
        m__HDate17Original = New Object
        m__HDate18Original = New Object
        m__HDate19Original = New Object
        m__HDate20Original = New Object
        m__HDate21Original = New Object
        m__HDate22Original = New Object
        m__HDate23Original = New Object
        m__HDate24Original = New Object
        m__HDate25Original = New Object
        m__HDate26Original = New Object
        m__HDate27Original = New Object
        m__HDate28Original = New Object
        m__HDate29Original = New Object
        m__HDate30Original = New Object
        m__HDate31Original = New Object
        m__HDate32Original = New Object
        m__HDate33Original = New Object
        m__HDate34Original = New Object
        m__HDate35Original = New Object
        m__HDate36Original = New Object
        m__HDate37Original = New Object
        m__HDate38Original = New Object
        m__HDate39Original = New Object
        m__HDate40Original = New Object
        ' The client GUID holder is the one "Original" field outside the numbered families, and it
        ' is reset the same way.
        m__ClientGUIDOriginal = New Object
        ' The condition flag starts False, so no condition left over from a previous use applies
        ' after the reset.
        _Condition = False
        ' IsModified is reset with the integer 0 rather than False, so the field holds a count or
        ' code and not a plain flag.
        IsModified = 0
        ' The where string starts empty rather than Nothing. Code that concatenates or tests it
        ' gets a usable string and does not meet a null reference.
        m_WhereString = ""
        ' The test keeps any transaction assigned before this call. The thread slot is consulted
        ' only when Transaction is still Nothing.
        If Transaction Is Nothing Then
            ' GetNamedDataSlot returns the slot with this name, creating it if it does not yet
            ' exist. GetData then reads that slot's value for the current thread only, so a
            ' transaction stored on another thread is not seen. An empty slot yields Nothing, and
            ' Transaction stays Nothing. A slot holding an object that does not implement
            ' IDbTransaction makes CType throw InvalidCastException.
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class
End Namespace
