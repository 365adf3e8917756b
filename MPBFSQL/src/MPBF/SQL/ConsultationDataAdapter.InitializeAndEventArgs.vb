' Sets up the working state of a partial data adapter for the Consultation data set, and defines
' the event-argument type it uses to report a row together with a statement type. Initialize
' attaches the adapter's two resource managers, zeroes its counters and flags, and empties its
' command-buffer and where-clause strings. It also gives each m__...Original member its own fresh
' object. Its last step links the adapter to a transaction held in a thread-local named data slot,
' but only if no transaction is set yet. A transaction assigned to the adapter before Initialize
' runs is therefore kept. ConsultationEventArgs carries a ConsultationRow and the StatementType
' passed to its constructor, and can only be read after it is built.
Imports Deklarit.Utils
Imports System.Reflection
Imports System.Data.SqlClient
Imports System
Imports System.Resources
Imports DeKlarit.DBTypes

Imports MPLicense.My


Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection

Namespace MPBF.SQL
    Partial Public Class ConsultationDataAdapter
        Implements System.Data.IDataAdapter, IConsultationDataAdapter

#Region "Private members"
        'Note: keep these private members in the EmitCode

        'Duplication of Original values


#End Region

#Region "Properties"
#Region "Operational properties"

#End Region

#End Region

        ''' <summary>
        ''' Resets every piece of per-instance state named below to a fixed starting value, then
        ''' looks up an ambient transaction. The resets do not touch Transaction, so the check at
        ''' the end sees whatever value the adapter already had on entry.
        ''' </summary>
        Private Sub Initialize()
            ' The library-level resource manager comes from the Instance property and is not built
            ' here, unlike the table resource manager on the next line.
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            ' Looks up resources under the base name "Tables" in the assembly that contains this
            ' adapter. Creating a ResourceManager loads nothing yet, so a missing resource set
            ' only shows up when a string is first requested from it.
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            ' RcdFound25 and recordCount start at zero. scmdbuf starts as an empty string rather
            ' than Nothing, so string members such as Length can be used on it straight away.
            RcdFound25 = 0
            scmdbuf = ""
            recordCount = 0
            ' _Gxremove starts False, as _Condition does further down.
            _Gxremove = False
            ' Each m__...Original member gets its own New Object instead of Nothing. Until it is
            ' overwritten, the member is not Nothing, yet it is reference-equal to no other value.
            ' The full set is CNumeric1 to 70, CText1 to 65, CBool1 to 140 and AppointmentGUID,
            ' 276 members in all.
            m__CNumeric1Original = New Object
            m__CNumeric2Original = New Object
            m__CNumeric3Original = New Object
            m__CNumeric4Original = New Object
            m__CNumeric5Original = New Object
            m__CNumeric6Original = New Object
            m__CNumeric7Original = New Object
            m__CNumeric8Original = New Object
            m__CNumeric9Original = New Object
            m__CNumeric10Original = New Object
            m__CNumeric11Original = New Object
            m__CNumeric12Original = New Object
            m__CNumeric13Original = New Object
            m__CNumeric14Original = New Object
            m__CNumeric15Original = New Object
            ' The CText members run 1 to 20 here; numbering resumes at 21 after the first CBool
            ' block.
            m__CText1Original = New Object
            m__CText2Original = New Object
            m__CText3Original = New Object
            m__CText4Original = New Object
            m__CText5Original = New Object
            m__CText6Original = New Object
            m__CText7Original = New Object
            m__CText8Original = New Object
            m__CText9Original = New Object
            m__CText10Original = New Object
            m__CText11Original = New Object
            m__CText12Original = New Object
            m__CText13Original = New Object
            m__CText14Original = New Object
            m__CText15Original = New Object
            m__CText16Original = New Object
            m__CText17Original = New Object
            m__CText18Original = New Object
            m__CText19Original = New Object
            m__CText20Original = New Object
            ' The first CBool block stops at 10; CBool11 onward follows the second CText block.
            m__CBool1Original = New Object
            m__CBool2Original = New Object
            m__CBool3Original = New Object
            m__CBool4Original = New Object
            m__CBool5Original = New Object
            m__CBool6Original = New Object
            m__CBool7Original = New Object
            m__CBool8Original = New Object
            m__CBool9Original = New Object
            m__CBool10Original = New Object
            ' CText21 to 65 continue the sequence begun above. The groups are interleaved, so
            ' search by name rather than by position when adding or removing a member.
            m__CText21Original = New Object
            m__CText22Original = New Object
            m__CText23Original = New Object
            m__CText24Original = New Object
            m__CText25Original = New Object
            m__CText26Original = New Object
            m__CText27Original = New Object
            m__CText28Original = New Object
            m__CText29Original = New Object
            m__CText30Original = New Object
            m__CText31Original = New Object
            m__CText32Original = New Object
            m__CText33Original = New Object
            m__CText34Original = New Object
            m__CText35Original = New Object
            m__CText36Original = New Object
            m__CText37Original = New Object
            m__CText38Original = New Object
            m__CText39Original = New Object
            m__CText40Original = New Object
            m__CText41Original = New Object
            m__CText42Original = New Object
            m__CText43Original = New Object
            m__CText44Original = New Object
            m__CText45Original = New Object
            m__CText46Original = New Object
            m__CText47Original = New Object
            m__CText48Original = New Object
            m__CText49Original = New Object
            m__CText50Original = New Object
            m__CText51Original = New Object
            m__CText52Original = New Object
            m__CText53Original = New Object
            m__CText54Original = New Object
            m__CText55Original = New Object
            m__CText56Original = New Object
            m__CText57Original = New Object
            m__CText58Original = New Object
            m__CText59Original = New Object
            m__CText60Original = New Object
            m__CText61Original = New Object
            m__CText62Original = New Object
            m__CText63Original = New Object
            m__CText64Original = New Object
            m__CText65Original = New Object
            ' CBool11 to 140 continue the block of CBool1 to 10 above, with the same placeholder
            ' treatment.
            m__CBool11Original = New Object
            m__CBool12Original = New Object
            m__CBool13Original = New Object
            m__CBool14Original = New Object
            m__CBool15Original = New Object
            m__CBool16Original = New Object
            m__CBool17Original = New Object
            m__CBool18Original = New Object
            m__CBool19Original = New Object
            m__CBool20Original = New Object
            m__CBool21Original = New Object
            m__CBool22Original = New Object
            m__CBool23Original = New Object
            m__CBool24Original = New Object
            m__CBool25Original = New Object
            m__CBool26Original = New Object
            m__CBool27Original = New Object
            m__CBool28Original = New Object
            m__CBool29Original = New Object
            m__CBool30Original = New Object
            m__CBool31Original = New Object
            m__CBool32Original = New Object
            m__CBool33Original = New Object
            m__CBool34Original = New Object
            m__CBool35Original = New Object
            m__CBool36Original = New Object
            m__CBool37Original = New Object
            m__CBool38Original = New Object
            m__CBool39Original = New Object
            m__CBool40Original = New Object
            m__CBool41Original = New Object
            m__CBool42Original = New Object
            m__CBool43Original = New Object
            m__CBool44Original = New Object
            m__CBool45Original = New Object
            m__CBool46Original = New Object
            m__CBool47Original = New Object
            m__CBool48Original = New Object
            m__CBool49Original = New Object
            m__CBool50Original = New Object
            m__CBool51Original = New Object
            m__CBool52Original = New Object
            m__CBool53Original = New Object
            m__CBool54Original = New Object
            m__CBool55Original = New Object
            m__CBool56Original = New Object
            m__CBool57Original = New Object
            m__CBool58Original = New Object
            m__CBool59Original = New Object
            m__CBool60Original = New Object
            m__CBool61Original = New Object
            m__CBool62Original = New Object
            m__CBool63Original = New Object
            m__CBool64Original = New Object
            m__CBool65Original = New Object
            m__CBool66Original = New Object
            m__CBool67Original = New Object
            m__CBool68Original = New Object
            m__CBool69Original = New Object
            m__CBool70Original = New Object
            m__CBool71Original = New Object
            m__CBool72Original = New Object
            m__CBool73Original = New Object
            m__CBool74Original = New Object
            m__CBool75Original = New Object
            m__CBool76Original = New Object
            m__CBool77Original = New Object
            m__CBool78Original = New Object
            m__CBool79Original = New Object
            m__CBool80Original = New Object
            m__CBool81Original = New Object
            m__CBool82Original = New Object
            m__CBool83Original = New Object
            m__CBool84Original = New Object
            m__CBool85Original = New Object
            m__CBool86Original = New Object
            m__CBool87Original = New Object
            m__CBool88Original = New Object
            m__CBool89Original = New Object
            m__CBool90Original = New Object
            m__CBool91Original = New Object
            m__CBool92Original = New Object
            m__CBool93Original = New Object
            m__CBool94Original = New Object
            m__CBool95Original = New Object
            m__CBool96Original = New Object
            m__CBool97Original = New Object
            m__CBool98Original = New Object
            m__CBool99Original = New Object
            m__CBool100Original = New Object
            m__CBool101Original = New Object
            m__CBool102Original = New Object
            m__CBool103Original = New Object
            m__CBool104Original = New Object
            m__CBool105Original = New Object
            m__CBool106Original = New Object
            m__CBool107Original = New Object
            m__CBool108Original = New Object
            m__CBool109Original = New Object
            m__CBool110Original = New Object
            m__CBool111Original = New Object
            m__CBool112Original = New Object
            m__CBool113Original = New Object
            m__CBool114Original = New Object
            m__CBool115Original = New Object
            m__CBool116Original = New Object
            m__CBool117Original = New Object
            m__CBool118Original = New Object
            m__CBool119Original = New Object
            m__CBool120Original = New Object
            m__CBool121Original = New Object
            m__CBool122Original = New Object
            m__CBool123Original = New Object
            m__CBool124Original = New Object
            m__CBool125Original = New Object
            m__CBool126Original = New Object
            m__CBool127Original = New Object
            m__CBool128Original = New Object
            m__CBool129Original = New Object
            m__CBool130Original = New Object
            m__CBool131Original = New Object
            m__CBool132Original = New Object
            m__CBool133Original = New Object
            m__CBool134Original = New Object
            m__CBool135Original = New Object
            m__CBool136Original = New Object
            m__CBool137Original = New Object
            m__CBool138Original = New Object
            m__CBool139Original = New Object
            m__CBool140Original = New Object
            ' CNumeric16 to 70 continue the first CNumeric block at the top of the list.
            m__CNumeric16Original = New Object
            m__CNumeric17Original = New Object
            m__CNumeric18Original = New Object
            m__CNumeric19Original = New Object
            m__CNumeric20Original = New Object
            m__CNumeric21Original = New Object
            m__CNumeric22Original = New Object
            m__CNumeric23Original = New Object
            m__CNumeric24Original = New Object
            m__CNumeric25Original = New Object
            m__CNumeric26Original = New Object
            m__CNumeric27Original = New Object
            m__CNumeric28Original = New Object
            m__CNumeric29Original = New Object
            m__CNumeric30Original = New Object
            m__CNumeric31Original = New Object
            m__CNumeric32Original = New Object
            m__CNumeric33Original = New Object
            m__CNumeric34Original = New Object
            m__CNumeric35Original = New Object
            m__CNumeric36Original = New Object
            m__CNumeric37Original = New Object
            m__CNumeric38Original = New Object
            m__CNumeric39Original = New Object
            m__CNumeric40Original = New Object
            m__CNumeric41Original = New Object
            m__CNumeric42Original = New Object
            m__CNumeric43Original = New Object
            m__CNumeric44Original = New Object
            m__CNumeric45Original = New Object
            m__CNumeric46Original = New Object
            m__CNumeric47Original = New Object
            m__CNumeric48Original = New Object
            m__CNumeric49Original = New Object
            m__CNumeric50Original = New Object
            m__CNumeric51Original = New Object
            m__CNumeric52Original = New Object
            m__CNumeric53Original = New Object
            m__CNumeric54Original = New Object
            m__CNumeric55Original = New Object
            m__CNumeric56Original = New Object
            m__CNumeric57Original = New Object
            m__CNumeric58Original = New Object
            m__CNumeric59Original = New Object
            m__CNumeric60Original = New Object
            m__CNumeric61Original = New Object
            m__CNumeric62Original = New Object
            m__CNumeric63Original = New Object
            m__CNumeric64Original = New Object
            m__CNumeric65Original = New Object
            m__CNumeric66Original = New Object
            m__CNumeric67Original = New Object
            m__CNumeric68Original = New Object
            m__CNumeric69Original = New Object
            m__CNumeric70Original = New Object
            ' AppointmentGUID is the only member outside the numbered groups; it gets the same
            ' fresh placeholder.
            m__AppointmentGUIDOriginal = New Object
            _Condition = False
            ' IsModified is numeric rather than Boolean here, and it starts at 0.
            IsModified = 0
            ' An empty where string, not Nothing, so it can be appended to or tested for length
            ' without a Nothing check.
            m_WhereString = ""

            ' Only fills Transaction when none is set yet. A transaction assigned to the adapter
            ' earlier wins over the one the thread carries.
            If Transaction Is Nothing Then
                ' GetNamedDataSlot allocates the slot named by
                ' DeklaritTransaction.TransactionSlotName if no slot has that name. GetData
                ' returns Nothing when this thread stored nothing there, and then Transaction
                ' stays Nothing. A stored object that is not an IDbTransaction makes CType throw
                ' InvalidCastException. Slot data is per thread, so a transaction stored on
                ' another thread is not seen.
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If

        End Sub

#Region "ConsultationDataAdapter EventArgs"
        Partial Public Class ConsultationEventArgs
            Inherits EventArgs

            ''' <summary>
            ''' Set only by the constructor; the read-only property below exposes it, so it cannot
            ''' change after construction.
            ''' </summary>
            Private m_statementType As StatementType

            ''' <summary>
            ''' Calls the EventArgs base constructor first, then records both arguments. Neither
            ''' argument is checked, so a Nothing row is stored as given.
            ''' </summary>
            Public Sub New(ByVal row As ConsultationDataSet.ConsultationRow, ByVal statementType As StatementType)
                MyBase.New()
                ' Keeps the row the event refers to, alongside the statement type.
                m_dataRow = row
                m_statementType = statementType
            End Sub

            ''' <summary>
            ''' Returns the statement type captured at construction, unchanged for the life of the
            ''' object.
            ''' </summary>
            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

        End Class
#End Region

    End Class

End Namespace
