' Loads ClientHistory rows from a SQL Server Compact database into a typed ClientHistoryDataSet
' and counts them. It can load or count every row, load one row by ClientHistoryGUID, or load and
' count by ClientGUID, and the whole-table and per-client loads also come in paged forms. Every
' fill follows the same order: InitializeMembers builds fresh state and a new data store, a
' connection is taken for the current Transaction, the caller's set becomes ClientHistorySet, a
' load runs, AcceptChanges marks the result as unchanged, and Cleanup runs in a Finally block.
' Keyed loads carry their key in a detached row held in rowClientHistory rather than as an
' argument. The IDataAdapter members are thin: mapping and schema settings are fixed, and a plain
' DataSet is filled through a typed set and then merged.
#Region "Option Statements"

Option Strict Off
Option Explicit On

#End Region

#Region "Imports statements"

Imports System
Imports System.Globalization
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Resources
Imports System.Security.Permissions
Imports System.ComponentModel

Imports Deklarit.Data
Imports System.Data.SqlServerCe

Imports vellaLix.MPBF.SQLCE

#End Region

Namespace MPBF.SQLCE
	Partial Public Class ClientHistoryDataAdapter
    Implements System.Data.IDataAdapter, vellaLix.MPBF.IClientHistoryDataAdapter
    ''' <summary>
    ''' Shared target dataset for the current operation. InitializeMembers overwrites it with a new
    ''' empty ClientHistoryDataSet, so every fill assigns the caller's set to it only after that
    ''' call and before loading; reversing that order would send the rows into a set the caller
    ''' never sees.
    ''' </summary>
    Private ClientHistorySet As ClientHistoryDataSet

#Region "Member variables"

    ''' <summary>
    ''' Transaction stored by the Transaction property and handed to GetReadWriteConnection by every
    ''' fill and count, so it must be assigned before those calls for their reads to use it; Nothing
    ''' is passed along unchanged.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private rowClientHistory As ClientHistoryDataSet.ClientHistoryRow
    ''' <summary>
    ''' Built lazily by GetFillParameters as a one-element array and kept afterwards; the no-key
    ''' Fill overload inspects element 0's Value to choose between a single-record load and a load
    ''' of every row.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter

    Public Event ClientHistoryUpdated As ClientHistoryUpdateEventHandler
    Public Event ClientHistoryUpdating As ClientHistoryUpdateEventHandler

    ''' <summary>
    ''' Result holder shared by both count queries; each count overwrites it, so it reflects only
    ''' the last count that ran.
    ''' </summary>
    Private recordCount As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Data store rebuilt by InitializeMembers at the start of each operation; every connection in
    ''' this class is drawn from it together with the current transaction.
    ''' </summary>
    Private dsDefault As DataStore
    ''' <summary>
    ''' Two lookup sources for the not-found message: this one supplies the format text and
    ''' resourceManagerTables supplies the table name inserted into it.
    ''' </summary>
    Private resourceManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    ''' <summary>
    ''' Connection for the operation in progress, replaced at the start of every fill and count from
    ''' the freshly built data store.
    ''' </summary>
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Command and reader pair for the per-client count; the Select2 pair below serves the
    ''' whole-table count, so the two queries never share a reader.
    ''' </summary>
    Private cmClientHistorySelect1 As ReadWriteCommand
    Private ClientHistorySelect1 As IDataReader
    Private cmClientHistorySelect2 As ReadWriteCommand
    Private ClientHistorySelect2 As IDataReader
    Private cmClientHistorySelect4 As ReadWriteCommand
    Private ClientHistorySelect4 As IDataReader
    Private Gx_mode As StatementType
    Private sMode21 As StatementType
    ''' <summary>
    ''' One Object field per selected column, covering HNumeric1 to 90, HText1 to 80, HBool1 to 115,
    ''' HDate1 to 40 and ClientGUID; together that is every column in m_SelectString21 except
    ''' ClientHistoryGUID. The Object type lets one field declaration hold any of these column
    ''' types.
    ''' </summary>
    Private m__HNumeric1Original As Object
    Private m__HNumeric2Original As Object
    Private m__HNumeric3Original As Object
    Private m__HNumeric4Original As Object
    Private m__HNumeric5Original As Object
    Private m__HNumeric6Original As Object
    Private m__HNumeric7Original As Object
    Private m__HNumeric8Original As Object
    Private m__HNumeric9Original As Object
    Private m__HNumeric10Original As Object
    Private m__HText1Original As Object
    Private m__HText2Original As Object
    Private m__HText3Original As Object
    Private m__HText4Original As Object
    Private m__HText5Original As Object
    Private m__HText6Original As Object
    Private m__HText7Original As Object
    Private m__HText8Original As Object
    Private m__HText9Original As Object
    Private m__HText10Original As Object
    Private m__HText11Original As Object
    Private m__HText12Original As Object
    Private m__HText13Original As Object
    Private m__HText14Original As Object
    Private m__HText15Original As Object
    Private m__HText16Original As Object
    Private m__HText17Original As Object
    Private m__HText18Original As Object
    Private m__HText19Original As Object
    Private m__HText20Original As Object
    Private m__HText21Original As Object
    Private m__HText22Original As Object
    Private m__HText23Original As Object
    Private m__HText24Original As Object
    Private m__HText25Original As Object
    Private m__HText26Original As Object
    Private m__HText27Original As Object
    Private m__HText28Original As Object
    Private m__HText29Original As Object
    Private m__HText30Original As Object
    Private m__HText31Original As Object
    Private m__HText32Original As Object
    Private m__HText33Original As Object
    Private m__HText34Original As Object
    Private m__HText35Original As Object
    Private m__HText36Original As Object
    Private m__HText37Original As Object
    Private m__HText38Original As Object
    Private m__HText39Original As Object
    Private m__HText40Original As Object
    Private m__HBool1Original As Object
    Private m__HBool2Original As Object
    Private m__HBool3Original As Object
    Private m__HBool4Original As Object
    Private m__HBool5Original As Object
    Private m__HBool6Original As Object
    Private m__HBool7Original As Object
    Private m__HBool8Original As Object
    Private m__HBool9Original As Object
    Private m__HBool10Original As Object
    Private m__HBool11Original As Object
    Private m__HBool12Original As Object
    Private m__HBool13Original As Object
    Private m__HBool14Original As Object
    Private m__HBool15Original As Object
    Private m__HBool16Original As Object
    Private m__HBool17Original As Object
    Private m__HBool18Original As Object
    Private m__HBool19Original As Object
    Private m__HBool20Original As Object
    Private m__HBool21Original As Object
    Private m__HBool22Original As Object
    Private m__HBool23Original As Object
    Private m__HBool24Original As Object
    Private m__HBool25Original As Object
    Private m__HBool26Original As Object
    Private m__HBool27Original As Object
    Private m__HBool28Original As Object
    Private m__HBool29Original As Object
    Private m__HBool30Original As Object
    Private m__HBool31Original As Object
    Private m__HBool32Original As Object
    Private m__HBool33Original As Object
    Private m__HBool34Original As Object
    Private m__HBool35Original As Object
    Private m__HBool36Original As Object
    Private m__HBool37Original As Object
    Private m__HBool38Original As Object
    Private m__HBool39Original As Object
    Private m__HBool40Original As Object
    Private m__HBool41Original As Object
    Private m__HBool42Original As Object
    Private m__HBool43Original As Object
    Private m__HBool44Original As Object
    Private m__HBool45Original As Object
    Private m__HBool46Original As Object
    Private m__HBool47Original As Object
    Private m__HBool48Original As Object
    Private m__HBool49Original As Object
    Private m__HBool50Original As Object
    Private m__HBool51Original As Object
    Private m__HBool52Original As Object
    Private m__HBool53Original As Object
    Private m__HBool54Original As Object
    Private m__HBool55Original As Object
    Private m__HBool56Original As Object
    Private m__HBool57Original As Object
    Private m__HBool58Original As Object
    Private m__HBool59Original As Object
    Private m__HBool60Original As Object
    Private m__HBool61Original As Object
    Private m__HBool62Original As Object
    Private m__HBool63Original As Object
    Private m__HBool64Original As Object
    Private m__HBool65Original As Object
    Private m__HBool66Original As Object
    Private m__HBool67Original As Object
    Private m__HBool68Original As Object
    Private m__HBool69Original As Object
    Private m__HBool70Original As Object
    Private m__HBool71Original As Object
    Private m__HBool72Original As Object
    Private m__HBool73Original As Object
    Private m__HBool74Original As Object
    Private m__HBool75Original As Object
    Private m__HBool76Original As Object
    Private m__HBool77Original As Object
    Private m__HBool78Original As Object
    Private m__HBool79Original As Object
    Private m__HBool80Original As Object
    Private m__HBool81Original As Object
    Private m__HBool82Original As Object
    Private m__HBool83Original As Object
    Private m__HBool84Original As Object
    Private m__HBool85Original As Object
    Private m__HBool86Original As Object
    Private m__HBool87Original As Object
    Private m__HBool88Original As Object
    Private m__HBool89Original As Object
    Private m__HBool90Original As Object
    Private m__HBool91Original As Object
    Private m__HBool92Original As Object
    Private m__HBool93Original As Object
    Private m__HBool94Original As Object
    Private m__HBool95Original As Object
    Private m__HBool96Original As Object
    Private m__HBool97Original As Object
    Private m__HBool98Original As Object
    Private m__HBool99Original As Object
    Private m__HBool100Original As Object
    Private m__HBool101Original As Object
    Private m__HBool102Original As Object
    Private m__HBool103Original As Object
    Private m__HBool104Original As Object
    Private m__HBool105Original As Object
    Private m__HBool106Original As Object
    Private m__HBool107Original As Object
    Private m__HBool108Original As Object
    Private m__HBool109Original As Object
    Private m__HBool110Original As Object
    Private m__HBool111Original As Object
    Private m__HBool112Original As Object
    Private m__HBool113Original As Object
    Private m__HBool114Original As Object
    Private m__HBool115Original As Object
    Private m__HNumeric11Original As Object
    Private m__HNumeric12Original As Object
    Private m__HNumeric13Original As Object
    Private m__HNumeric14Original As Object
    Private m__HNumeric15Original As Object
    Private m__HNumeric16Original As Object
    Private m__HNumeric17Original As Object
    Private m__HNumeric18Original As Object
    Private m__HNumeric19Original As Object
    Private m__HNumeric20Original As Object
    Private m__HNumeric21Original As Object
    Private m__HNumeric22Original As Object
    Private m__HNumeric23Original As Object
    Private m__HNumeric24Original As Object
    Private m__HNumeric25Original As Object
    Private m__HNumeric26Original As Object
    Private m__HNumeric27Original As Object
    Private m__HNumeric28Original As Object
    Private m__HNumeric29Original As Object
    Private m__HNumeric30Original As Object
    Private m__HNumeric31Original As Object
    Private m__HNumeric32Original As Object
    Private m__HNumeric33Original As Object
    Private m__HNumeric34Original As Object
    Private m__HNumeric35Original As Object
    Private m__HNumeric36Original As Object
    Private m__HNumeric37Original As Object
    Private m__HNumeric38Original As Object
    Private m__HNumeric39Original As Object
    Private m__HNumeric40Original As Object
    Private m__HNumeric41Original As Object
    Private m__HNumeric42Original As Object
    Private m__HNumeric43Original As Object
    Private m__HNumeric44Original As Object
    Private m__HNumeric45Original As Object
    Private m__HNumeric46Original As Object
    Private m__HNumeric47Original As Object
    Private m__HNumeric48Original As Object
    Private m__HNumeric49Original As Object
    Private m__HNumeric50Original As Object
    Private m__HNumeric51Original As Object
    Private m__HNumeric52Original As Object
    Private m__HNumeric53Original As Object
    Private m__HNumeric54Original As Object
    Private m__HNumeric55Original As Object
    Private m__HNumeric56Original As Object
    Private m__HNumeric57Original As Object
    Private m__HNumeric58Original As Object
    Private m__HNumeric59Original As Object
    Private m__HNumeric60Original As Object
    Private m__HNumeric61Original As Object
    Private m__HNumeric62Original As Object
    Private m__HNumeric63Original As Object
    Private m__HNumeric64Original As Object
    Private m__HNumeric65Original As Object
    Private m__HNumeric66Original As Object
    Private m__HNumeric67Original As Object
    Private m__HNumeric68Original As Object
    Private m__HNumeric69Original As Object
    Private m__HNumeric70Original As Object
    Private m__HNumeric71Original As Object
    Private m__HNumeric72Original As Object
    Private m__HNumeric73Original As Object
    Private m__HNumeric74Original As Object
    Private m__HNumeric75Original As Object
    Private m__HNumeric76Original As Object
    Private m__HNumeric77Original As Object
    Private m__HNumeric78Original As Object
    Private m__HNumeric79Original As Object
    Private m__HNumeric80Original As Object
    Private m__HNumeric81Original As Object
    Private m__HNumeric82Original As Object
    Private m__HNumeric83Original As Object
    Private m__HNumeric84Original As Object
    Private m__HNumeric85Original As Object
    Private m__HNumeric86Original As Object
    Private m__HNumeric87Original As Object
    Private m__HNumeric88Original As Object
    Private m__HNumeric89Original As Object
    Private m__HNumeric90Original As Object
    Private m__HText41Original As Object
    Private m__HText42Original As Object
    Private m__HText43Original As Object
    Private m__HText44Original As Object
    Private m__HText45Original As Object
    Private m__HText46Original As Object
    Private m__HText47Original As Object
    Private m__HText48Original As Object
    Private m__HText49Original As Object
    Private m__HText50Original As Object
    Private m__HText51Original As Object
    Private m__HText52Original As Object
    Private m__HText53Original As Object
    Private m__HText54Original As Object
    Private m__HText55Original As Object
    Private m__HText56Original As Object
    Private m__HText57Original As Object
    Private m__HText58Original As Object
    Private m__HText59Original As Object
    Private m__HText60Original As Object
    Private m__HText61Original As Object
    Private m__HText62Original As Object
    Private m__HText63Original As Object
    Private m__HText64Original As Object
    Private m__HText65Original As Object
    Private m__HText66Original As Object
    Private m__HText67Original As Object
    Private m__HText68Original As Object
    Private m__HText69Original As Object
    Private m__HText70Original As Object
    Private m__HText71Original As Object
    Private m__HText72Original As Object
    Private m__HText73Original As Object
    Private m__HText74Original As Object
    Private m__HText75Original As Object
    Private m__HText76Original As Object
    Private m__HText77Original As Object
    Private m__HText78Original As Object
    Private m__HText79Original As Object
    Private m__HText80Original As Object
    Private m__HDate1Original As Object
    Private m__HDate2Original As Object
    Private m__HDate3Original As Object
    Private m__HDate4Original As Object
    Private m__HDate5Original As Object
    Private m__HDate6Original As Object
    Private m__HDate7Original As Object
    Private m__HDate8Original As Object
    Private m__HDate9Original As Object
    Private m__HDate10Original As Object
    Private m__HDate11Original As Object
    Private m__HDate12Original As Object
    Private m__HDate13Original As Object
    Private m__HDate14Original As Object
    Private m__HDate15Original As Object
    Private m__HDate16Original As Object
    Private m__HDate17Original As Object
    Private m__HDate18Original As Object
    Private m__HDate19Original As Object
    Private m__HDate20Original As Object
    Private m__HDate21Original As Object
    Private m__HDate22Original As Object
    Private m__HDate23Original As Object
    Private m__HDate24Original As Object
    Private m__HDate25Original As Object
    Private m__HDate26Original As Object
    Private m__HDate27Original As Object
    Private m__HDate28Original As Object
    Private m__HDate29Original As Object
    Private m__HDate30Original As Object
    Private m__HDate31Original As Object
    Private m__HDate32Original As Object
    Private m__HDate33Original As Object
    Private m__HDate34Original As Object
    Private m__HDate35Original As Object
    Private m__HDate36Original As Object
    Private m__HDate37Original As Object
    Private m__HDate38Original As Object
    Private m__HDate39Original As Object
    Private m__HDate40Original As Object
    Private m__ClientGUIDOriginal As Object

#End Region ' Member variables

#Region "Transaction property"

    ''' <summary>
    ''' Transaction that later fills and counts read when they open their connection; the setter
    ''' only stores the value, so changing it does not affect an operation already under way.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IClientHistoryDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

#End Region ' Transaction property

#Region "Parameterless Initialize function"

    ''' <summary>
    ''' Does no work up front; all per-operation members are created by InitializeMembers on each
    ''' call, so a new adapter can take a Transaction or fill parameters before any database access.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Resets state at the start of every public fill and count, in this order: a fresh empty
    ''' ClientHistoryDataSet, then Initialize, then a new data store. Configuration.ConnectionString
    ''' is read anew on every call rather than once per adapter.
    ''' </summary>
    Private Sub InitializeMembers()
        ClientHistorySet = New ClientHistoryDataSet()
        Initialize()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

#End Region ' Parameterless Initialize function

#Region "SelectString Defines"

    'Constant string for the Select21 Command
    Private ReadOnly m_SelectString21 As String = "TM1.[HDate15], TM1.[HDate16], TM1.[HDate17], TM1.[HDate18], TM1.[HDate19], TM1.[HDate20], TM1.[HDate21], TM1.[HDate22], TM1.[HDate23], TM1.[HDate24], TM1.[HDate25], TM1.[HDate26], TM1.[HDate27], TM1.[HDate28], TM1.[HDate29], TM1.[HDate30], TM1.[HDate31], TM1.[HDate32], TM1.[HDate33], TM1.[HDate34], TM1.[HDate35], TM1.[HDate36], TM1.[HDate37], TM1.[HDate38], TM1.[HDate39], TM1.[HDate40], TM1.[ClientGUID], TM1.[HNumeric45], TM1.[HNumeric46], TM1.[HNumeric47], TM1.[HNumeric48], TM1.[HNumeric49], TM1.[HNumeric50], TM1.[HNumeric51], TM1.[HNumeric52], TM1.[HNumeric53], TM1.[HNumeric54], TM1.[HNumeric55], TM1.[HNumeric56], TM1.[HNumeric57], TM1.[HNumeric58], TM1.[HNumeric59], TM1.[HNumeric60], TM1.[HNumeric61], TM1.[HNumeric62], TM1.[HNumeric63], TM1.[HNumeric64], TM1.[HNumeric65], TM1.[HNumeric66], TM1.[HNumeric67], TM1.[HNumeric68], TM1.[HNumeric69], TM1.[HNumeric70], TM1.[HNumeric71], TM1.[HNumeric72], TM1.[HNumeric73], TM1.[HNumeric74], TM1.[HNumeric75], TM1.[HNumeric76], TM1.[HNumeric77], TM1.[HNumeric78], TM1.[HNumeric79], TM1.[HNumeric80], TM1.[HNumeric81], TM1.[HNumeric82], TM1.[HNumeric83], TM1.[HNumeric84], TM1.[HNumeric85], TM1.[HNumeric86], TM1.[HNumeric87], TM1.[HNumeric88], TM1.[HNumeric89], TM1.[HNumeric90], TM1.[HText41], TM1.[HText42], TM1.[HText43], TM1.[HText44], TM1.[HText45], TM1.[HText46], TM1.[HText47], TM1.[HText48], TM1.[HText49], TM1.[HText50], TM1.[HText51], TM1.[HText52], TM1.[HText53], TM1.[HText54], TM1.[HText55], TM1.[HText56], TM1.[HText57], TM1.[HText58], TM1.[HText59], TM1.[HText60], TM1.[HText61], TM1.[HText62], TM1.[HText63], TM1.[HText64], TM1.[HText65], TM1.[HText66], TM1.[HText67], TM1.[HText68], TM1.[HText69], TM1.[HText70], TM1.[HText71], TM1.[HText72], TM1.[HText73], TM1.[HText74], TM1.[HText75], TM1.[HText76], TM1.[HText77], TM1.[HText78], TM1.[HText79], TM1.[HText80], TM1.[HDate1], TM1.[HDate2], TM1.[HDate3], TM1.[HDate4], TM1.[HDate5], TM1.[HDate6], TM1.[HDate7], TM1.[HDate8], TM1.[HDate9], TM1.[HDate10], TM1.[HDate11], TM1.[HDate12], TM1.[HDate13], TM1.[HDate14], TM1.[HBool50], TM1.[HBool51], TM1.[HBool52], TM1.[HBool53], TM1.[HBool54], TM1.[HBool55], TM1.[HBool56], TM1.[HBool57], TM1.[HBool58], TM1.[HBool59], TM1.[HBool60], TM1.[HBool61], TM1.[HBool62], TM1.[HBool63], TM1.[HBool64], TM1.[HBool65], TM1.[HBool66], TM1.[HBool67], TM1.[HBool68], TM1.[HBool69], TM1.[HBool70], TM1.[HBool71], TM1.[HBool72], TM1.[HBool73], TM1.[HBool74], TM1.[HBool75], TM1.[HBool76], TM1.[HBool77], TM1.[HBool78], TM1.[HBool79], TM1.[HBool80], TM1.[HBool81], TM1.[HBool82], TM1.[HBool83], TM1.[HBool84], TM1.[HBool85], TM1.[HBool86], TM1.[HBool87], TM1.[HBool88], TM1.[HBool89], TM1.[HBool90], TM1.[HBool91], TM1.[HBool92], TM1.[HBool93], TM1.[HBool94], TM1.[HBool95], TM1.[HBool96], TM1.[HBool97], TM1.[HBool98], TM1.[HBool99], TM1.[HBool100], TM1.[HBool101], TM1.[HBool102], TM1.[HBool103], TM1.[HBool104], TM1.[HBool105], TM1.[HBool106], TM1.[HBool107], TM1.[HBool108], TM1.[HBool109], TM1.[HBool110], TM1.[HBool111], TM1.[HBool112], TM1.[HBool113], TM1.[HBool114], TM1.[HBool115], TM1.[HNumeric11], TM1.[HNumeric12], TM1.[HNumeric13], TM1.[HNumeric14], TM1.[HNumeric15], TM1.[HNumeric16], TM1.[HNumeric17], TM1.[HNumeric18], TM1.[HNumeric19], TM1.[HNumeric20], TM1.[HNumeric21], TM1.[HNumeric22], TM1.[HNumeric23], TM1.[HNumeric24], TM1.[HNumeric25], TM1.[HNumeric26], TM1.[HNumeric27], TM1.[HNumeric28], TM1.[HNumeric29], TM1.[HNumeric30], TM1.[HNumeric31], TM1.[HNumeric32], TM1.[HNumeric33], TM1.[HNumeric34], TM1.[HNumeric35], TM1.[HNumeric36], TM1.[HNumeric37], TM1.[HNumeric38], TM1.[HNumeric39], TM1.[HNumeric40], TM1.[HNumeric41], TM1.[HNumeric42], TM1.[HNumeric43], TM1.[HNumeric44], TM1.[ClientHistoryGUID], TM1.[HNumeric1], TM1.[HNumeric2], TM1.[HNumeric3], TM1.[HNumeric4], TM1.[HNumeric5], TM1.[HNumeric6], TM1.[HNumeric7], TM1.[HNumeric8], TM1.[HNumeric9], TM1.[HNumeric10], TM1.[HText1], TM1.[HText2], TM1.[HText3], TM1.[HText4], TM1.[HText5], TM1.[HText6], TM1.[HText7], TM1.[HText8], TM1.[HText9], TM1.[HText10], TM1.[HText11], TM1.[HText12], TM1.[HText13], TM1.[HText14], TM1.[HText15], TM1.[HText16], TM1.[HText17], TM1.[HText18], TM1.[HText19], TM1.[HText20], TM1.[HText21], TM1.[HText22], TM1.[HText23], TM1.[HText24], TM1.[HText25], TM1.[HText26], TM1.[HText27], TM1.[HText28], TM1.[HText29], TM1.[HText30], TM1.[HText31], TM1.[HText32], TM1.[HText33], TM1.[HText34], TM1.[HText35], TM1.[HText36], TM1.[HText37], TM1.[HText38], TM1.[HText39], TM1.[HText40], TM1.[HBool1], TM1.[HBool2], TM1.[HBool3], TM1.[HBool4], TM1.[HBool5], TM1.[HBool6], TM1.[HBool7], TM1.[HBool8], TM1.[HBool9], TM1.[HBool10], TM1.[HBool11], TM1.[HBool12], TM1.[HBool13], TM1.[HBool14], TM1.[HBool15], TM1.[HBool16], TM1.[HBool17], TM1.[HBool18], TM1.[HBool19], TM1.[HBool20], TM1.[HBool21], TM1.[HBool22], TM1.[HBool23], TM1.[HBool24], TM1.[HBool25], TM1.[HBool26], TM1.[HBool27], TM1.[HBool28], TM1.[HBool29], TM1.[HBool30], TM1.[HBool31], TM1.[HBool32], TM1.[HBool33], TM1.[HBool34], TM1.[HBool35], TM1.[HBool36], TM1.[HBool37], TM1.[HBool38], TM1.[HBool39], TM1.[HBool40], TM1.[HBool41], TM1.[HBool42], TM1.[HBool43], TM1.[HBool44], TM1.[HBool45], TM1.[HBool46], TM1.[HBool47], TM1.[HBool48], TM1.[HBool49]"


#End Region


#Region "IDataAdapter"

    ''' <summary>
    ''' The setter discards the assigned value, so the adapter reports Passthrough whatever a caller
    ''' sets.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as MissingMappingAction: assignments are ignored and Ignore is returned on
    ''' every read.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each read, so mappings a caller adds to it are not kept
    ''' for the next read and do not reach any fill.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already present in the given DataSet; no query is sent to the database to
    ''' build them.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' VB array sizes are upper bounds, so Count - 1 yields exactly Count slots: 3 tables give
        ' bound 2 and three elements, while 0 tables give bound -1 and an empty array that CopyTo
        ' leaves empty.
        Dim dtReturn As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dtReturn, 0)
        Return dtReturn
    End Function

#End Region ' IDataAdapter


#Region "IClientHistoryDataAdapter"

    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>
    ''' <param name="dataRecord">DataRecord which contains ClientHistory data.</param>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ' Reads the key from the record's ClientHistoryGUID column and defers to the Guid
        ' overload, so a key with no record raises ClientHistoryNotFoundException; a DBNull key
        ' fails the Guid conversion before the database is touched.
        Return Fill(dataSet, CType(dataRecord("ClientHistoryGUID"), System.Guid))
    End Function
    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>
    ''' <param name="dataRecord">DataRecord which contains ClientHistory data.</param>
    Public Overridable Overloads Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
        ' DataRow counterpart of the overload above: same key column, same conversion failure on
        ' DBNull and same not-found exception.
        Return Fill(dataSet, CType(dataRecord("ClientHistoryGUID"), System.Guid))
    End Function

    Private _Gxremove As [Boolean]
    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>
    ''' <param name="clientHistoryGUID">ClientHistoryGUID value used to fill the DataSet</param>

    Public Overridable Overloads Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal clientHistoryGUID As System.Guid) As Integer Implements IClientHistoryDataAdapter.Fill
        ' Turns FillByClientHistoryGUID's Boolean result into an exception. A key with no stored
        ' record throws ClientHistoryNotFoundException with a message formatted under the
        ' invariant culture from the two resource lookups. A found record returns 0, not a row
        ' count.
        If Not FillByClientHistoryGUID(dataSet, clientHistoryGUID) Then
            Throw New ClientHistoryNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("ClientHistory")))
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>

    Public Overridable Overloads Function Fill(ByVal dataSet As ClientHistoryDataSet) As Integer Implements IClientHistoryDataAdapter.Fill
        ' Once GetFillParameters has been called, this branch is taken on every later call,
        ' because fillDataParameters is never set back to Nothing. The first parameter's Value
        ' must then hold the history id; a Nothing value loads all rows. It is turned into text and
        ' parsed as a Guid, so text that is not a Guid fails here. An id with no record raises the not-found
        ' error instead of loading all rows.
        If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString()))
        Else
            Try
                ' Placed inside the Try so that Cleanup still runs if set-up or connection opening
                ' fails.
                InitializeMembers()
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                ' Assigned only after InitializeMembers, which would otherwise replace the
                ' caller's set with an empty one.
                ClientHistorySet = dataSet
                ' Fill all tables in the DataSet
                LoadChildClienthistory(0, -1)
                ' Marks every loaded row Unchanged, so GetChanges on the caller's set reports
                ' nothing for rows that only came from the database.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try
        End If
        ' Both branches return 0; the result is not the number of rows loaded.
        Return 0
    End Function


    ''' <summary>
    ''' Record-found flag read by FillByClientHistoryGUID after the load and Cleanup have finished;
    ''' 0 means no record matched, and any other value means one did.
    ''' </summary>
    Private RcdFound21 As Int16
    Private IsModified As Int16

    ''' <summary>
    ''' Fills a ClientHistoryDataSet with values from the underlying data store.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill.</param>
    ''' <returns>true if corresponding values were found in the underlying data store and the DataSet was filled.
    ''' Returns false otherwise. </returns>
    Public Overridable Overloads Function FillByClientHistoryGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientHistoryGUID As System.Guid) As Boolean Implements IClientHistoryDataAdapter.FillByClientHistoryGUID
        ' Called before the Try, so Cleanup runs only after this set-up succeeds; everything from
        ' the connection onward is covered by the Finally.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientHistorySet = dataSet
            ' The key travels in a new detached row kept in rowClientHistory instead of as an
            ' argument to LoadByClientHistoryGUID; this method never adds that row to the
            ' ClientHistory table, so it does not appear among the loaded rows.
            rowClientHistory = CType(ClientHistorySet.ClientHistory.NewClientHistoryRow(), ClientHistoryDataSet.ClientHistoryRow)
            rowClientHistory.ClientHistoryGUID = clientHistoryGUID

            ' Passes (0, -1), the same start and size pair the unpaged whole-table Fill uses.
            LoadByClientHistoryGUID(0, -1)
            ' Leaves the loaded rows Unchanged, as in the other fills.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        ' The result depends only on RcdFound21 after the load: 0 gives False, which the Guid Fill
        ' overload turns into ClientHistoryNotFoundException, and any other value gives True.
        If RcdFound21 = 0 Then Return False Else Return True
    End Function

    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>
    ''' <param name="clientGUID">ClientGUID value used to fill the DataSet</param>

    Public Overridable Overloads Function FillByClientGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientGUID As System.Guid) As Integer Implements IClientHistoryDataAdapter.FillByClientGUID
        ' Same sequence as FillByClientHistoryGUID, but the result is always 0 and no exception
        ' follows when no row matches, so an unknown client simply adds nothing to the set.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientHistorySet = dataSet
            rowClientHistory = CType(ClientHistorySet.ClientHistory.NewClientHistoryRow(), ClientHistoryDataSet.ClientHistoryRow)
            ' The client key is carried on the detached row's ClientGUID column for
            ' LoadByClientGUID to find; this row is not added to the table.
            rowClientHistory.ClientGUID = clientGUID

            ' Uses the unpaged (0, -1) pair, so the paged variant below with the same arguments
            ' loads the same set of rows.
            LoadByClientGUID(0, -1)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database using a paging technique.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>
    ''' <param name="clientGUID">ClientGUID value used to fill the DataSet</param>
    ''' <param name="startRow">Start row of page</param>
    ''' <param name="maxRows">Maximum rows of page (size of the page)</param>

    Public Overridable Overloads Function FillPageByClientGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientHistoryDataAdapter.FillPageByClientGUID
        ' Same as FillByClientGUID except that startRow and maxRows go to LoadByClientGUID
        ' unchanged; GetRecordCountByClientGUID gives the total needed to size the pages.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientHistorySet = dataSet
            rowClientHistory = CType(ClientHistorySet.ClientHistory.NewClientHistoryRow(), ClientHistoryDataSet.ClientHistoryRow)
            rowClientHistory.ClientGUID = clientGUID

            LoadByClientGUID(startRow, maxRows)
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Return the number of records for ClientHistory for the given criteria.
    ''' </summary>
    ''' <param name="clientGUID">ClientGUID value used.</param>
    ''' <returns>The number of records for the criteria.</returns>

    Public Overridable Overloads Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IClientHistoryDataAdapter.GetRecordCountByClientGUID
        ' InitializeMembers sits inside the Try here, so Cleanup runs on every exit path,
        ' including after the Return below has computed its value.
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Return the number of records for ClientHistory for the given criteria.
    ''' </summary>
    ''' <param name="clientGUID">ClientGUID value used.</param>
    ''' <returns>The number of records for the criteria.</returns>

    Private Overloads Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' The ? is a positional placeholder; it is bound to parameter 0, which is why the
        ' parameter name does not have to match anything in the SQL text.
        cmClientHistorySelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientHistory] WHERE [ClientGUID] = ? ", False)
        ' Adds the parameter only when the command has none, so a command that already carries it
        ' is not given a second one that would shift the positional binding.
        If cmClientHistorySelect1.IDbCommand.Parameters.Count = 0 Then
            cmClientHistorySelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        ' Binds the client key to position 0, matching the single ? placeholder.
        cmClientHistorySelect1.SetParameterGuid(0, clientGUID)
        ClientHistorySelect1 = cmClientHistorySelect1.FetchData()
        ' COUNT(*) gives a number even when no row matches, for example 0 for an unknown client;
        ' the DBNull branch maps any null result to 0 as well.
        If ClientHistorySelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientHistorySelect1.GetInt32(0)
        End If
        ' Closes the reader before returning the count so it does not stay open on the connection.
        ClientHistorySelect1.Close()
        Return recordCount
    End Function

#End Region ' IClientHistoryDataAdapter

#Region "Non-Interface Methods"

    ''' <summary>
    ''' Fill a DataSet object with values from the database.
    ''' </summary>
    ''' <param name="dataSet">DataSet to fill</param>

    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IClientHistoryDataAdapter.Fill
        ' A typed set goes straight to the typed overload; TryCast yields Nothing for any other
        ' DataSet instead of throwing.
        ClientHistorySet = TryCast(dataSet, ClientHistoryDataSet)

        If Not ClientHistorySet Is Nothing Then
            Return Fill(ClientHistorySet)
        Else
            ' Untyped path: loads into a new typed set, then Merge copies its tables and rows into
            ' the caller's set. The ClientHistory table is added if missing, because Merge's
            ' default schema action is Add.
            ClientHistorySet = New ClientHistoryDataSet()
            Fill(ClientHistorySet)
            dataSet.Merge(ClientHistorySet)

            ' Returns 0 whichever branch ran, like the typed overload.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Fill a ClientHistoryDataSet with values from the database using a paging technique.
    ''' </summary>
    ''' <param name="dataSet">ClientHistoryDataSet to fill</param>
    ''' <param name="startRow">Start row of page</param>
    ''' <param name="maxRows">Maximum rows of page (size of the page)</param>

    Public Overridable Overloads Function FillPage(ByVal dataSet As ClientHistoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientHistoryDataAdapter.FillPage
        ' Paged whole-table load that passes the caller's startRow and maxRows straight to
        ' LoadChildClienthistory. With GetRecordCount, 45 rows at maxRows 20 take ceiling(45 / 20)
        ' = 3 pages. As in FillByClientHistoryGUID, set-up runs before the Try.
        InitializeMembers()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ClientHistorySet = dataSet
            LoadChildClienthistory(startRow, maxRows)
            ' Leaves the page's rows Unchanged, as in the unpaged fills.
            dataSet.AcceptChanges()
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Return the number of records for ClientHistory for the given criteria.
    ''' </summary>
    ''' <returns>The number of records for the criteria.</returns>

    Public Overridable Overloads Function GetRecordCount() As Integer Implements IClientHistoryDataAdapter.GetRecordCount
        ' Same Try and Finally shape as GetRecordCountByClientGUID, so Cleanup follows the count
        ' even on failure.
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Return the number of records for ClientHistory for the given criteria.
    ''' </summary>
    ''' <returns>The number of records for the criteria.</returns>

    Private Overloads Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' This query takes no parameter, so unlike the per-client count there is no parameter
        ' check before fetching.
        cmClientHistorySelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [ClientHistory] ", False)
        ClientHistorySelect2 = cmClientHistorySelect2.FetchData()
        ' The null guard mirrors the per-client count; for an empty table COUNT(*) yields 0.
        If ClientHistorySelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = ClientHistorySelect2.GetInt32(0)
        End If
        ClientHistorySelect2.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Return IDataParameters array used by the Fill method.
    ''' </summary>
    ''' <returns>An array of IDbParameter</returns>

    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Lazily builds a single ClientHistoryGUID parameter of type UniqueIdentifier. The same
        ' array instance is returned on every call, so a Value set on it here is the one the
        ' no-key Fill reads.
        If fillDataParameters Is Nothing Then
            fillDataParameters = New SqlCeParameter() {New SqlCeParameter("ClientHistoryGUID", SqlDbType.UniqueIdentifier)}
        End If
        Return fillDataParameters
    End Function

#End Region ' Non-Interface Methods
	End Class
End Namespace
