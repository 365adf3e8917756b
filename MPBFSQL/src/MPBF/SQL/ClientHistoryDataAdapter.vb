' Loads rows of the ClientHistory table into a typed ClientHistoryDataSet through the standard
' IDataAdapter contract, either by row key, by client key, by page or as the whole table, and
' counts rows over all clients or for one client. Each public fill or count first calls
' InitializeMembers for a fresh data store. It then gets a read-write connection for the current
' Transaction and points ClientHistorySet at the caller's dataset. For keyed loads it seeds
' rowClientHistory with the key, runs a load routine and calls AcceptChanges, with Cleanup always
' in a Finally block. All of this works through instance fields, so calls on one instance share
' that state and should not overlap. Set Transaction before a call to have it used, and set the
' Value from GetFillParameters before the parameterless Fill to load a single record.
Namespace MPBF.SQL
Partial Public Class ClientHistoryDataAdapter
	Implements System.Data.IDataAdapter, vellaLix.MPBF.IClientHistoryDataAdapter
	''' <summary>
	''' The dataset being filled. InitializeMembers replaces it with a new empty
	''' ClientHistoryDataSet, and each fill then points it at the caller's dataset before loading.
	''' </summary>
	Private ClientHistorySet As ClientHistoryDataSet
	''' <summary>
	''' Whatever is stored here when a fill or count starts is handed to GetReadWriteConnection, so
	''' it must be set before the call to take effect.
	''' </summary>
	Private daCurrentTransaction As System.Data.IDbTransaction
	''' <summary>
	''' Created with NewClientHistoryRow, so it is a detached row that is not in the table. It only
	''' carries the lookup key (ClientHistoryGUID or ClientGUID) into the load routines.
	''' </summary>
	Private rowClientHistory As ClientHistoryDataSet.ClientHistoryRow
	''' <summary>
	''' Built lazily by GetFillParameters as a one-element array. The parameterless Fill reads
	''' element 0 to decide between a keyed load and a whole-table load.
	''' </summary>
	Private fillDataParameters() As System.Data.Common.DbParameter
	''' <summary>
	''' Column list with every name qualified by the TM1 alias: 327 columns, made up of ClientGUID,
	''' ClientHistoryGUID, 40 HDate, 90 HNumeric, 80 HText and 115 HBool. The order is exactly as
	''' written, not numeric (for example HDate15 to HDate40 come before HDate1 to HDate14), so
	''' anything reading by position must follow this order.
	''' </summary>
	Private ReadOnly m_SelectString21 As String = "TM1.[HDate15], TM1.[HDate16], TM1.[HDate17], TM1.[HDate18], TM1.[HDate19], TM1.[HDate20], TM1.[HDate21], TM1.[HDate22], TM1.[HDate23], TM1.[HDate24], TM1.[HDate25], TM1.[HDate26], TM1.[HDate27], TM1.[HDate28], TM1.[HDate29], TM1.[HDate30], TM1.[HDate31], TM1.[HDate32], TM1.[HDate33], TM1.[HDate34], TM1.[HDate35], TM1.[HDate36], TM1.[HDate37], TM1.[HDate38], TM1.[HDate39], TM1.[HDate40], TM1.[ClientGUID], TM1.[HNumeric45], TM1.[HNumeric46], TM1.[HNumeric47], TM1.[HNumeric48], TM1.[HNumeric49], TM1.[HNumeric50], TM1.[HNumeric51], TM1.[HNumeric52], TM1.[HNumeric53], TM1.[HNumeric54], TM1.[HNumeric55], TM1.[HNumeric56], TM1.[HNumeric57], TM1.[HNumeric58], TM1.[HNumeric59], TM1.[HNumeric60], TM1.[HNumeric61], TM1.[HNumeric62], TM1.[HNumeric63], TM1.[HNumeric64], TM1.[HNumeric65], TM1.[HNumeric66], TM1.[HNumeric67], TM1.[HNumeric68], TM1.[HNumeric69], TM1.[HNumeric70], TM1.[HNumeric71], TM1.[HNumeric72], TM1.[HNumeric73], TM1.[HNumeric74], TM1.[HNumeric75], TM1.[HNumeric76], TM1.[HNumeric77], TM1.[HNumeric78], TM1.[HNumeric79], TM1.[HNumeric80], TM1.[HNumeric81], TM1.[HNumeric82], TM1.[HNumeric83], TM1.[HNumeric84], TM1.[HNumeric85], TM1.[HNumeric86], TM1.[HNumeric87], TM1.[HNumeric88], TM1.[HNumeric89], TM1.[HNumeric90], TM1.[HText41], TM1.[HText42], TM1.[HText43], TM1.[HText44], TM1.[HText45], TM1.[HText46], TM1.[HText47], TM1.[HText48], TM1.[HText49], TM1.[HText50], TM1.[HText51], TM1.[HText52], TM1.[HText53], TM1.[HText54], TM1.[HText55], TM1.[HText56], TM1.[HText57], TM1.[HText58], TM1.[HText59], TM1.[HText60], TM1.[HText61], TM1.[HText62], TM1.[HText63], TM1.[HText64], TM1.[HText65], TM1.[HText66], TM1.[HText67], TM1.[HText68], TM1.[HText69], TM1.[HText70], TM1.[HText71], TM1.[HText72], TM1.[HText73], TM1.[HText74], TM1.[HText75], TM1.[HText76], TM1.[HText77], TM1.[HText78], TM1.[HText79], TM1.[HText80], TM1.[HDate1], TM1.[HDate2], TM1.[HDate3], TM1.[HDate4], TM1.[HDate5], TM1.[HDate6], TM1.[HDate7], TM1.[HDate8], TM1.[HDate9], TM1.[HDate10], TM1.[HDate11], TM1.[HDate12], TM1.[HDate13], TM1.[HDate14], TM1.[HBool50], TM1.[HBool51], TM1.[HBool52], TM1.[HBool53], TM1.[HBool54], TM1.[HBool55], TM1.[HBool56], TM1.[HBool57], TM1.[HBool58], TM1.[HBool59], TM1.[HBool60], TM1.[HBool61], TM1.[HBool62], TM1.[HBool63], TM1.[HBool64], TM1.[HBool65], TM1.[HBool66], TM1.[HBool67], TM1.[HBool68], TM1.[HBool69], TM1.[HBool70], TM1.[HBool71], TM1.[HBool72], TM1.[HBool73], TM1.[HBool74], TM1.[HBool75], TM1.[HBool76], TM1.[HBool77], TM1.[HBool78], TM1.[HBool79], TM1.[HBool80], TM1.[HBool81], TM1.[HBool82], TM1.[HBool83], TM1.[HBool84], TM1.[HBool85], TM1.[HBool86], TM1.[HBool87], TM1.[HBool88], TM1.[HBool89], TM1.[HBool90], TM1.[HBool91], TM1.[HBool92], TM1.[HBool93], TM1.[HBool94], TM1.[HBool95], TM1.[HBool96], TM1.[HBool97], TM1.[HBool98], TM1.[HBool99], TM1.[HBool100], TM1.[HBool101], TM1.[HBool102], TM1.[HBool103], TM1.[HBool104], TM1.[HBool105], TM1.[HBool106], TM1.[HBool107], TM1.[HBool108], TM1.[HBool109], TM1.[HBool110], TM1.[HBool111], TM1.[HBool112], TM1.[HBool113], TM1.[HBool114], TM1.[HBool115], TM1.[HNumeric11], TM1.[HNumeric12], TM1.[HNumeric13], TM1.[HNumeric14], TM1.[HNumeric15], TM1.[HNumeric16], TM1.[HNumeric17], TM1.[HNumeric18], TM1.[HNumeric19], TM1.[HNumeric20], TM1.[HNumeric21], TM1.[HNumeric22], TM1.[HNumeric23], TM1.[HNumeric24], TM1.[HNumeric25], TM1.[HNumeric26], TM1.[HNumeric27], TM1.[HNumeric28], TM1.[HNumeric29], TM1.[HNumeric30], TM1.[HNumeric31], TM1.[HNumeric32], TM1.[HNumeric33], TM1.[HNumeric34], TM1.[HNumeric35], TM1.[HNumeric36], TM1.[HNumeric37], TM1.[HNumeric38], TM1.[HNumeric39], TM1.[HNumeric40], TM1.[HNumeric41], TM1.[HNumeric42], TM1.[HNumeric43], TM1.[HNumeric44], TM1.[ClientHistoryGUID], TM1.[HNumeric1], TM1.[HNumeric2], TM1.[HNumeric3], TM1.[HNumeric4], TM1.[HNumeric5], TM1.[HNumeric6], TM1.[HNumeric7], TM1.[HNumeric8], TM1.[HNumeric9], TM1.[HNumeric10], TM1.[HText1], TM1.[HText2], TM1.[HText3], TM1.[HText4], TM1.[HText5], TM1.[HText6], TM1.[HText7], TM1.[HText8], TM1.[HText9], TM1.[HText10], TM1.[HText11], TM1.[HText12], TM1.[HText13], TM1.[HText14], TM1.[HText15], TM1.[HText16], TM1.[HText17], TM1.[HText18], TM1.[HText19], TM1.[HText20], TM1.[HText21], TM1.[HText22], TM1.[HText23], TM1.[HText24], TM1.[HText25], TM1.[HText26], TM1.[HText27], TM1.[HText28], TM1.[HText29], TM1.[HText30], TM1.[HText31], TM1.[HText32], TM1.[HText33], TM1.[HText34], TM1.[HText35], TM1.[HText36], TM1.[HText37], TM1.[HText38], TM1.[HText39], TM1.[HText40], TM1.[HBool1], TM1.[HBool2], TM1.[HBool3], TM1.[HBool4], TM1.[HBool5], TM1.[HBool6], TM1.[HBool7], TM1.[HBool8], TM1.[HBool9], TM1.[HBool10], TM1.[HBool11], TM1.[HBool12], TM1.[HBool13], TM1.[HBool14], TM1.[HBool15], TM1.[HBool16], TM1.[HBool17], TM1.[HBool18], TM1.[HBool19], TM1.[HBool20], TM1.[HBool21], TM1.[HBool22], TM1.[HBool23], TM1.[HBool24], TM1.[HBool25], TM1.[HBool26], TM1.[HBool27], TM1.[HBool28], TM1.[HBool29], TM1.[HBool30], TM1.[HBool31], TM1.[HBool32], TM1.[HBool33], TM1.[HBool34], TM1.[HBool35], TM1.[HBool36], TM1.[HBool37], TM1.[HBool38], TM1.[HBool39], TM1.[HBool40], TM1.[HBool41], TM1.[HBool42], TM1.[HBool43], TM1.[HBool44], TM1.[HBool45], TM1.[HBool46], TM1.[HBool47], TM1.[HBool48], TM1.[HBool49]"

	''' <summary>
	''' FillByClientHistoryGUID reads this after the load. Zero makes it return False, which in turn
	''' makes Fill(dataSet, guid) throw ClientHistoryNotFoundException.
	''' </summary>
	Private RcdFound21 As Short
	Private IsModified As Short
	''' <summary>
	''' Holds the result of the most recent count query. It is 0 when the reader reports DBNull.
	''' </summary>
	Private recordCount As Integer
	Private scmdbuf As String
	Private m_WhereString As String
	Private _Gxremove As Boolean
	Private _Condition As Boolean
	''' <summary>
	''' Rebuilt on every InitializeMembers call, so no data store outlives a single fill or count.
	''' </summary>
	Private dsDefault As Deklarit.Data.DataStore

	''' <summary>
	''' Fill(dataSet, guid) formats the "inex" string from this manager with the table display name
	''' taken from resourceManagerTables to build its not-found message.
	''' </summary>
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	Private connDefault As Deklarit.Data.ReadWriteConnection

	''' <summary>
	''' Command and reader pair used by GetInternalRecordCountByClientGUID.
	''' </summary>
	Private cmClientHistorySelect1 As Deklarit.Data.ReadWriteCommand
	Private ClientHistorySelect1 As System.Data.IDataReader
	''' <summary>
	''' Command and reader pair used by GetInternalRecordCount.
	''' </summary>
	Private cmClientHistorySelect2 As Deklarit.Data.ReadWriteCommand
	Private ClientHistorySelect2 As System.Data.IDataReader
	Private cmClientHistorySelect5 As Deklarit.Data.ReadWriteCommand
	Private ClientHistorySelect5 As System.Data.IDataReader

	Private Gx_mode As System.Data.StatementType
	Private sMode21 As System.Data.StatementType

	''' <summary>
	''' One Object slot per selected column except ClientHistoryGUID (326 fields). Being typed as
	''' Object, each slot can hold DBNull as well as a typed value.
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

	''' <summary>
	''' Order matters here: first a new empty dataset, then Initialize, then a new data store over
	''' the SqlClient provider using Configuration.ConnectionString and the transaction slot name.
	''' Every public fill and count calls this before opening a connection.
	''' </summary>
	Private Sub InitializeMembers()
		Me.ClientHistorySet = New ClientHistoryDataSet
		Me.Initialize()
		Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	''' <summary>
	''' Every fill and count passes this value to GetReadWriteConnection.
	''' </summary>
	Public Property Transaction() As System.Data.IDbTransaction Implements vellaLix.MPBF.IClientHistoryDataAdapter.Transaction
		Get
			Return Me.daCurrentTransaction
		End Get
		Set(ByVal value As System.Data.IDbTransaction)
			Me.daCurrentTransaction = value
		End Set
	End Property

	''' <summary>
	''' The getter always returns Passthrough, and the setter discards whatever it is given.
	''' </summary>
	Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
		Get
			Return System.Data.MissingMappingAction.Passthrough
		End Get
		Set(ByVal value As System.Data.MissingMappingAction)
		End Set
	End Property

	''' <summary>
	''' The getter always returns Ignore, and the setter discards whatever it is given.
	''' </summary>
	Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
		Get
			Return System.Data.MissingSchemaAction.Ignore
		End Get
		Set(ByVal value As System.Data.MissingSchemaAction)
		End Set
	End Property

	''' <summary>
	''' Each read returns a new, empty collection, so any mappings a caller adds to it are lost and
	''' have no effect on filling.
	''' </summary>
	Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
		Get
			Dim mapps As System.Data.Common.DataTableMappingCollection
			mapps = New System.Data.Common.DataTableMappingCollection
			Return mapps
		End Get
	End Property

	''' <summary>
	''' Does not query the database and ignores schemaType; it returns the tables already in the
	''' dataset. For a dataset with 0 tables the bound is 0 - 1 = -1, which gives a zero-length
	''' array.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
		' The array has one slot per table.
		Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable
		dataSet.Tables.CopyTo(dataTables, 0)
		Return dataTables
	End Function

	''' <summary>
	''' Reads the ClientHistoryGUID field and converts it with CType. A DBNull value throws
	''' InvalidCastException before any database access; otherwise the call goes on to the key
	''' overload, which throws when no row matches.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
		Return Me.Fill(dataSet, CType(dataRecord("ClientHistoryGUID"), System.Guid))
	End Function

	''' <summary>
	''' Same as the IDataRecord overload, but the key comes from the ClientHistoryGUID column of a
	''' DataRow. A row without that column makes the indexer throw.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal dataRecord As System.Data.DataRow) As Integer
		Return Me.Fill(dataSet, CType(dataRecord("ClientHistoryGUID"), System.Guid))
	End Function

	''' <summary>
	''' Returns 0 on success rather than a row count. A missing row is reported only through the
	''' exception.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As ClientHistoryDataSet, ByVal clientHistoryGUID As System.Guid) As Integer Implements IClientHistoryDataAdapter.Fill
		If Not Me.FillByClientHistoryGUID(dataSet, clientHistoryGUID) Then
			' Formats with the invariant culture, so the message does not depend on the caller's
			' culture settings.
			Throw New ClientHistoryNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("ClientHistory")))
		End If
		Return 0
	End Function

	Public Overridable Function Fill(ByVal dataSet As ClientHistoryDataSet) As Integer Implements IClientHistoryDataAdapter.Fill
		' Once GetFillParameters has been called and its Value set, this overload loads one record
		' by key and never the whole table. With no Value set the whole table is loaded. If its
		' text does not parse as a Guid, the constructor throws FormatException. A key with no
		' matching row throws ClientHistoryNotFoundException.
		If Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
			Me.Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString))
		Else
			Try
				' In this branch InitializeMembers runs inside the Try, so Cleanup also runs if it
				' fails.
				Me.InitializeMembers()
				Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
				Me.ClientHistorySet = dataSet
				' Uses the same (0, -1) pair as the unpaged keyed loads, whereas FillPage forwards
				' the caller's startRow and maxRows.
				Me.LoadChildClienthistory(0, -1)
				' AcceptChanges applies to every table of the caller's dataset, so edits made
				' there before this call are accepted as well and no longer appear as pending
				' changes.
				dataSet.AcceptChanges()
			Finally
				Me.Cleanup()
			End Try
		End If
		Return 0
	End Function

	''' <summary>
	''' Gets its result from RcdFound21 as left by LoadByClientHistoryGUID. The value is checked
	''' only after Cleanup has run.
	''' </summary>
	Public Overridable Function FillByClientHistoryGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientHistoryGUID As System.Guid) As Boolean Implements IClientHistoryDataAdapter.FillByClientHistoryGUID
		' The connection is opened inside the Try, so Cleanup also runs when opening it
		' fails.
		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientHistorySet = dataSet
			' The detached row only carries the key. The load step is what adds any matching row
			' to the caller's dataset.
			Me.rowClientHistory = Me.ClientHistorySet.ClientHistory.NewClientHistoryRow
			Me.rowClientHistory.ClientHistoryGUID = clientHistoryGUID
			Me.LoadByClientHistoryGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		If Me.RcdFound21 = 0 Then
			Return False
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Always returns 0 and does not throw when the client has no rows, unlike the keyed Fill.
	''' Callers who need to know about an empty result must check the table.
	''' </summary>
	Public Overridable Function FillByClientGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientGUID As System.Guid) As Integer Implements IClientHistoryDataAdapter.FillByClientGUID
		' As in FillByClientHistoryGUID, InitializeMembers runs before the Try here.
		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientHistorySet = dataSet
			Me.rowClientHistory = Me.ClientHistorySet.ClientHistory.NewClientHistoryRow
			Me.rowClientHistory.ClientGUID = clientGUID
			Me.LoadByClientGUID(0, -1)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' Same as FillByClientGUID, except that startRow and maxRows go unchanged to LoadByClientGUID
	''' without any checking at this level.
	''' </summary>
	Public Overridable Function FillPageByClientGUID(ByVal dataSet As ClientHistoryDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientHistoryDataAdapter.FillPageByClientGUID
		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientHistorySet = dataSet
			Me.rowClientHistory = Me.ClientHistorySet.ClientHistory.NewClientHistoryRow
			Me.rowClientHistory.ClientGUID = clientGUID
			Me.LoadByClientGUID(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	''' <summary>
	''' InitializeMembers and the count both run inside the Try, so Cleanup follows whichever of
	''' them fails.
	''' </summary>
	Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IClientHistoryDataAdapter.GetRecordCountByClientGUID
		Try
			Me.InitializeMembers()
			Return Me.GetInternalRecordCountByClientGUID(clientGUID)
		Finally
			Me.Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		' The NOLOCK hint lets the count include rows from transactions that have not committed,
		' so it can differ from what a fill inside Transaction returns.
		Me.cmClientHistorySelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [ClientHistory] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
		' The parameter is added only when the command has none. A command that already has it
		' keeps that parameter, and SetParameterGuid at index 0 replaces its value.
		If (Me.cmClientHistorySelect1.IDbCommand.Parameters.Count = 0) Then
			Me.cmClientHistorySelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
		End If
		Me.cmClientHistorySelect1.SetParameterGuid(0, clientGUID)
		Me.ClientHistorySelect1 = Me.cmClientHistorySelect1.FetchData
		' COUNT(*) yields 0 rather than NULL when nothing matches, so a client with no history
		' gives 0 through GetInt32. The DBNull branch gives the same 0.
		If Me.ClientHistorySelect1.IsDBNull(0) Then
			Me.recordCount = 0
		Else
			Me.recordCount = Me.ClientHistorySelect1.GetInt32(0)
		End If
		' The reader is closed here, before Cleanup runs in the caller's Finally block.
		Me.ClientHistorySelect1.Close()
		Return Me.recordCount
	End Function

	''' <summary>
	''' A typed dataset is filled directly. Any other DataSet gets a new ClientHistoryDataSet filled
	''' and then merged in; Merge adds the missing tables and columns to the caller's dataset, and
	''' that path always returns 0.
	''' </summary>
	Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, vellaLix.MPBF.IClientHistoryDataAdapter.Fill
		Me.ClientHistorySet = TryCast(dataSet, ClientHistoryDataSet)
		If Not Me.ClientHistorySet Is Nothing Then
			Return Me.Fill(Me.ClientHistorySet)
		Else
			Me.ClientHistorySet = New ClientHistoryDataSet()
			' Goes through the parameterless typed Fill, so a Value set through GetFillParameters
			' also limits this path to one record.
			Me.Fill(Me.ClientHistorySet)
			dataSet.Merge(Me.ClientHistorySet)
			Return 0
		End If
	End Function

	''' <summary>
	''' Pages over the whole table by passing startRow and maxRows to LoadChildClienthistory. It
	''' returns 0 no matter how many rows are loaded.
	''' </summary>
	Public Overridable Function FillPage(ByVal dataSet As ClientHistoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientHistoryDataAdapter.FillPage
		Me.InitializeMembers()
		Try
			Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
			Me.ClientHistorySet = dataSet
			Me.LoadChildClienthistory(startRow, maxRows)
			dataSet.AcceptChanges()
		Finally
			Me.Cleanup()
		End Try
		Return 0
	End Function

	Public Overridable Function GetRecordCount() As Integer Implements IClientHistoryDataAdapter.GetRecordCount
		Try
			Me.InitializeMembers()
			Return Me.GetInternalRecordCount()
		Finally
			Me.Cleanup()
		End Try
	End Function

	Private Function GetInternalRecordCount() As Integer
		Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
		' Counts every row with the NOLOCK hint and no parameters, so uncommitted rows are counted
		' too.
		Me.cmClientHistorySelect2 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [ClientHistory] WITH (NOLOCK) ", False)
		Me.ClientHistorySelect2 = Me.cmClientHistorySelect2.FetchData
		If Me.ClientHistorySelect2.IsDBNull(0) Then
			Me.recordCount = 0
		Else
			Me.recordCount = Me.ClientHistorySelect2.GetInt32(0)
		End If
		Me.ClientHistorySelect2.Close()
		Return Me.recordCount
	End Function

	''' <summary>
	''' The array is created once per instance and the same array is returned on every call. A Value
	''' set on element 0 therefore stays in place and makes every later parameterless Fill on this
	''' instance load that single key.
	''' </summary>
	Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		If Me.fillDataParameters Is Nothing Then
			Dim dbFactory As System.Data.Common.DbProviderFactory
			dbFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim parameterClientHistoryGUID As System.Data.Common.DbParameter
			parameterClientHistoryGUID = dbFactory.CreateParameter
			' The name has no "@" prefix. It is read only by position, never by name.
			parameterClientHistoryGUID.ParameterName = "ClientHistoryGUID"
			parameterClientHistoryGUID.DbType = System.Data.DbType.Guid
			Me.fillDataParameters = New System.Data.Common.DbParameter() {parameterClientHistoryGUID}
		End If
		Return Me.fillDataParameters
	End Function
End Class
End Namespace
