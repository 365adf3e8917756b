' Moves rows of the Consultation table between SQL Server and a typed ConsultationDataSet, behind
' the IDataAdapter and IConsultationDataAdapter interfaces. Each public entry point first calls
' InitializeMembers for a fresh dataset and DataStore, then takes a connection from dsDefault with
' the current Transaction. It points ConsultationSet at the caller's dataset, runs a load or a
' COUNT query, calls AcceptChanges, and ends with Cleanup in a Finally block. Keyed Fill overloads
' all end in FillByConsultationGUID, and the keyless Fill uses the value set on the
' GetFillParameters parameter. Update handles every row inside one connection transaction, and
' fields such as rowConsultation, connDefault and recordCount hold the state of one call at a
' time.
Option Explicit On
Option Strict On
#Region "Imports statements"
Imports Deklarit.Data
Imports Deklarit.Data.Helpers
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.Resources
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Web.HttpUtility
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL.DataSets
Imports Deklarit.Data.SqlServer2005Handler
Imports System.Web
Imports System.Security.Principal
Imports System.Security.Permissions
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports MPLicense
Imports vellaLix.MPBF.ActivityLogger
#End Region


Namespace MPBF.SQL
	Partial Public Class ConsultationDataAdapter
		Implements System.Data.IDataAdapter, vellaLix.MPBF.IConsultationDataAdapter

#Region "Private declarations"
		''' <summary>
		''' Passed to every GetReadWriteConnection call in this class, so a value set through the
		''' Transaction property affects each fill, count and update made after it.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Stays Nothing until GetFillParameters builds it; the keyless Fill overload reads element
		''' 0 to decide between one record and all rows.
		''' </summary>
		Private fillDataParameters As DbParameter()
#End Region

		'*** Specify here the select command for level 25 of table Consultation
		Private ReadOnly m_SelectString25 As String = "TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123]" & _
		", TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135]" & _
		", TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21]" & _
		", TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37]" & _
		", TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53]" & _
		", TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69]" & _
		", TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29]" & _
		", TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45]" & _
		", TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49], TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61]" & _
		", TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77]" & _
		", TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93]" & _
		", TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109]" & _
		", TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6]" & _
		", TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11]" & _
		", TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21]" & _
		", TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41]" & _
		", TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61]" & _
		", TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19]"

#Region "Events and delegate"
#End Region

#Region "Working fields"
		''' <summary>
		''' Working fields shared across calls on the same instance; InitializeMembers does not
		''' reset them, so a value left by one call can still be there when the next call starts.
		''' </summary>
		Private IsModified As Short
		''' <summary>
		''' Return holder for both count queries; it keeps the last count until the next count query
		''' overwrites it.
		''' </summary>
		Private recordCount As Integer
		Private scmdbuf As String
		Private m_WhereString As String
		''' <summary>
		''' Read by Update for every changed row that is not Added: True sends the row to Delete,
		''' False to UpdateConsultation.
		''' </summary>
		Private _Gxremove As Boolean
		Private _Condition As Boolean
		''' <summary>
		''' Source of the message texts looked up by key, "inex" for a record not found and
		''' "nulldset" for a non-typed dataset passed to Update.
		''' </summary>
		Private resourceManager As ResourceManager
		''' <summary>
		''' Supplies the display name looked up under "Consultation" that is formatted into the
		''' not-found message.
		''' </summary>
		Private resourceManagerTables As ResourceManager
		''' <summary>
		''' Replaced at the start of every fill, count and update; Update begins, commits and rolls
		''' back its transaction on this connection.
		''' </summary>
		Private connDefault As ReadWriteConnection
		''' <summary>
		''' Command and reader used only by the count per appointment.
		''' </summary>
		Private cmConsultationSelect1 As ReadWriteCommand
		Private ConsultationSelect1 As IDataReader
		''' <summary>
		''' Command and reader used only by the count of all rows.
		''' </summary>
		Private cmConsultationSelect2 As ReadWriteCommand
		Private ConsultationSelect2 As IDataReader
		Private cmConsultationSelect5 As ReadWriteCommand
		Private sMode25 As StatementType
#End Region

#Region "Original values"
		''' <summary>
		''' One Object holder per column in the select list (CNumeric1 to 70, CText1 to 65, CBool1
		''' to 140 and AppointmentGUID), so any column value, including DBNull.Value, fits. The key
		''' ConsultationGUID has no holder here.
		''' </summary>
		Private m__CNumeric1Original, m__CNumeric2Original, m__CNumeric3Original, m__CNumeric4Original, m__CNumeric5Original As Object
		Private m__CNumeric6Original, m__CNumeric7Original, m__CNumeric8Original, m__CNumeric9Original, m__CNumeric10Original As Object
		Private m__CNumeric11Original, m__CNumeric12Original, m__CNumeric13Original, m__CNumeric14Original, m__CNumeric15Original As Object
		Private m__CText1Original, m__CText2Original, m__CText3Original, m__CText4Original, m__CText5Original As Object
		Private m__CText6Original, m__CText7Original, m__CText8Original, m__CText9Original, m__CText10Original As Object
		Private m__CText11Original, m__CText12Original, m__CText13Original, m__CText14Original, m__CText15Original As Object
		Private m__CText16Original, m__CText17Original, m__CText18Original, m__CText19Original, m__CText20Original As Object
		Private m__CBool1Original, m__CBool2Original, m__CBool3Original, m__CBool4Original, m__CBool5Original As Object
		Private m__CBool6Original, m__CBool7Original, m__CBool8Original, m__CBool9Original, m__CBool10Original As Object
		Private m__CText21Original, m__CText22Original, m__CText23Original, m__CText24Original, m__CText25Original As Object
		Private m__CText26Original, m__CText27Original, m__CText28Original, m__CText29Original, m__CText30Original As Object
		Private m__CText31Original, m__CText32Original, m__CText33Original, m__CText34Original, m__CText35Original As Object
		Private m__CText36Original, m__CText37Original, m__CText38Original, m__CText39Original, m__CText40Original As Object
		Private m__CText41Original, m__CText42Original, m__CText43Original, m__CText44Original, m__CText45Original As Object
		Private m__CText46Original, m__CText47Original, m__CText48Original, m__CText49Original, m__CText50Original As Object
		Private m__CText51Original, m__CText52Original, m__CText53Original, m__CText54Original, m__CText55Original As Object
		Private m__CText56Original, m__CText57Original, m__CText58Original, m__CText59Original, m__CText60Original As Object
		Private m__CText61Original, m__CText62Original, m__CText63Original, m__CText64Original, m__CText65Original As Object
		Private m__CBool11Original, m__CBool12Original, m__CBool13Original, m__CBool14Original, m__CBool15Original As Object
		Private m__CBool16Original, m__CBool17Original, m__CBool18Original, m__CBool19Original, m__CBool20Original As Object
		Private m__CBool21Original, m__CBool22Original, m__CBool23Original, m__CBool24Original, m__CBool25Original As Object
		Private m__CBool26Original, m__CBool27Original, m__CBool28Original, m__CBool29Original, m__CBool30Original As Object
		Private m__CBool31Original, m__CBool32Original, m__CBool33Original, m__CBool34Original, m__CBool35Original As Object
		Private m__CBool36Original, m__CBool37Original, m__CBool38Original, m__CBool39Original, m__CBool40Original As Object
		Private m__CBool41Original, m__CBool42Original, m__CBool43Original, m__CBool44Original, m__CBool45Original As Object
		Private m__CBool46Original, m__CBool47Original, m__CBool48Original, m__CBool49Original, m__CBool50Original As Object
		Private m__CBool51Original, m__CBool52Original, m__CBool53Original, m__CBool54Original, m__CBool55Original As Object
		Private m__CBool56Original, m__CBool57Original, m__CBool58Original, m__CBool59Original, m__CBool60Original As Object
		Private m__CBool61Original, m__CBool62Original, m__CBool63Original, m__CBool64Original, m__CBool65Original As Object
		Private m__CBool66Original, m__CBool67Original, m__CBool68Original, m__CBool69Original, m__CBool70Original As Object
		Private m__CBool71Original, m__CBool72Original, m__CBool73Original, m__CBool74Original, m__CBool75Original As Object
		Private m__CBool76Original, m__CBool77Original, m__CBool78Original, m__CBool79Original, m__CBool80Original As Object
		Private m__CBool81Original, m__CBool82Original, m__CBool83Original, m__CBool84Original, m__CBool85Original As Object
		Private m__CBool86Original, m__CBool87Original, m__CBool88Original, m__CBool89Original, m__CBool90Original As Object
		Private m__CBool91Original, m__CBool92Original, m__CBool93Original, m__CBool94Original, m__CBool95Original As Object
		Private m__CBool96Original, m__CBool97Original, m__CBool98Original, m__CBool99Original, m__CBool100Original As Object
		Private m__CBool101Original, m__CBool102Original, m__CBool103Original, m__CBool104Original, m__CBool105Original As Object
		Private m__CBool106Original, m__CBool107Original, m__CBool108Original, m__CBool109Original, m__CBool110Original As Object
		Private m__CBool111Original, m__CBool112Original, m__CBool113Original, m__CBool114Original, m__CBool115Original As Object
		Private m__CBool116Original, m__CBool117Original, m__CBool118Original, m__CBool119Original, m__CBool120Original As Object
		Private m__CBool121Original, m__CBool122Original, m__CBool123Original, m__CBool124Original, m__CBool125Original As Object
		Private m__CBool126Original, m__CBool127Original, m__CBool128Original, m__CBool129Original, m__CBool130Original As Object
		Private m__CBool131Original, m__CBool132Original, m__CBool133Original, m__CBool134Original, m__CBool135Original As Object
		Private m__CBool136Original, m__CBool137Original, m__CBool138Original, m__CBool139Original, m__CBool140Original As Object
		Private m__CNumeric16Original, m__CNumeric17Original, m__CNumeric18Original, m__CNumeric19Original, m__CNumeric20Original As Object
		Private m__CNumeric21Original, m__CNumeric22Original, m__CNumeric23Original, m__CNumeric24Original, m__CNumeric25Original As Object
		Private m__CNumeric26Original, m__CNumeric27Original, m__CNumeric28Original, m__CNumeric29Original, m__CNumeric30Original As Object
		Private m__CNumeric31Original, m__CNumeric32Original, m__CNumeric33Original, m__CNumeric34Original, m__CNumeric35Original As Object
		Private m__CNumeric36Original, m__CNumeric37Original, m__CNumeric38Original, m__CNumeric39Original, m__CNumeric40Original As Object
		Private m__CNumeric41Original, m__CNumeric42Original, m__CNumeric43Original, m__CNumeric44Original, m__CNumeric45Original As Object
		Private m__CNumeric46Original, m__CNumeric47Original, m__CNumeric48Original, m__CNumeric49Original, m__CNumeric50Original As Object
		Private m__CNumeric51Original, m__CNumeric52Original, m__CNumeric53Original, m__CNumeric54Original, m__CNumeric55Original As Object
		Private m__CNumeric56Original, m__CNumeric57Original, m__CNumeric58Original, m__CNumeric59Original, m__CNumeric60Original As Object
		Private m__CNumeric61Original, m__CNumeric62Original, m__CNumeric63Original, m__CNumeric64Original, m__CNumeric65Original As Object
		Private m__CNumeric66Original, m__CNumeric67Original, m__CNumeric68Original, m__CNumeric69Original, m__CNumeric70Original As Object
		Private m__AppointmentGUIDOriginal As Object
#End Region

#Region "Initialize - Connection initialization in ConsultationTable object."

		''' <summary>
		''' Every public entry point calls this first, so each call starts with a new
		''' ConsultationDataSet and a new DataStore. The DataStore is built from the SQL Server
		''' handler, the System.Data.SqlClient provider name, Configuration.ConnectionString and the
		''' transaction slot name. The callers then replace ConsultationSet with their own dataset.
		''' </summary>
		Private Sub InitializeMembers()
			ConsultationSet = New ConsultationDataSet()
			Initialize()
			dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		End Sub

#End Region

#Region "Transaction property. "

		'*************************************************************************'
		Public Property Transaction() As IDbTransaction
			Get
				Return daCurrentTransaction
			End Get
			Set(ByVal Value As IDbTransaction)
				' Only stored here; the new value takes effect when the next method takes a
				' connection.
				daCurrentTransaction = Value
			End Set
		End Property
#End Region

#Region "Default properties of DataAdapter"


		''' <summary>
		''' Adds no schema and ignores schemaType. It returns the tables the dataset already holds,
		''' in their current order, and an empty array for a dataset with no tables.
		''' </summary>
		Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

			' In Visual Basic the bound given is the upper bound, so this array has Tables.Count
			' elements; with 3 tables it has 3.
			Dim ds As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
			dataSet.Tables.CopyTo(ds, 0)
			Return ds

		End Function

		''' <summary>
		''' Always reports Passthrough, and the setter discards whatever is assigned.
		''' </summary>
		Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
			Get
				Return System.Data.MissingMappingAction.Passthrough
			End Get
			Set(ByVal Value As MissingMappingAction)
			End Set
		End Property

		''' <summary>
		''' Always reports Ignore; assignments are discarded just as for MissingMappingAction.
		''' </summary>
		Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
			Get
				Return System.Data.MissingSchemaAction.Ignore
			End Get
			Set(ByVal Value As MissingSchemaAction)
			End Set
		End Property

		''' <summary>
		''' Each read returns a new, empty collection, so mappings added to one result are not seen
		''' by the next read or by any Fill.
		''' </summary>
		Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
			Get
				Return New DataTableMappingCollection()
			End Get
		End Property
#End Region


		'************************************************************************
		'
		' Fill Method
		'
		' Syntax: public int Fill(ConsultationDataSet, ...)
		' Parameters: dataSet : the dataset to fill, plus the key of the record
		'             (a Guid, or a record or row holding ConsultationGUID)
		' Returns: 0
		' Description: get selected rows from the DB structure, according to the set rule
        '************************************************************************

		Public Overridable Overloads Function Fill(ByVal dataSet As ConsultationDataSet, ByVal dataRecord As IDataRecord) As Integer
			' CType on the record's ConsultationGUID value throws InvalidCastException when the
			' value is DBNull or not a Guid, before any database work starts.
			Return Fill(dataSet, CType(dataRecord("ConsultationGUID"), Guid))
		End Function

		Public Overridable Overloads Function Fill(ByVal dataSet As ConsultationDataSet, ByVal dataRecord As DataRow) As Integer
			' Same as the IDataRecord overload. The DataRow indexer also throws ArgumentException
			' when the row's table has no ConsultationGUID column.
			Return Fill(dataSet, CType(dataRecord("ConsultationGUID"), Guid))
		End Function

		''' <summary>
		''' Turns the False result of FillByConsultationGUID into ConsultationNotFoundException. The
		''' message is formatted with the invariant culture from two resource lookups, so callers
		''' receive 0 only when the record was loaded.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As ConsultationDataSet, ByVal consultationGUID As Guid) As Integer Implements IConsultationDataAdapter.Fill
			If Not FillByConsultationGUID(dataSet, consultationGUID) Then
				Throw New ConsultationNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Consultation")))
			End If
			Return 0
		End Function

    ''' <summary>
    ''' With a key set through GetFillParameters it loads that one record; otherwise it loads every
    ''' row. For example, setting GetFillParameters()(0).Value to a Guid before calling Fill(ds)
    ''' loads only that consultation.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ConsultationDataSet) As Integer Implements IConsultationDataAdapter.Fill
      ' The keyed branch needs no Try of its own, because FillByConsultationGUID runs
      ' InitializeMembers and Cleanup itself.
      If fillDataParameters IsNot Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
        ' A Value of Nothing loads every row instead, text not in Guid format throws
        ' FormatException, and a key that is not found raises
        ' ConsultationNotFoundException.
        Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
      Else

        Try
          ' InitializeMembers is inside the Try here, so Cleanup runs even when it or the
          ' connection fails.
          InitializeMembers()
          connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
          ' Swaps out the new dataset that InitializeMembers just made, so loaded rows land in the
          ' caller's dataset.
          Me.ConsultationSet = dataSet
          ' Start row 0 with a maximum of -1 is the pair the whole-table loads in this class pass,
          ' while FillPage passes the caller's own values.
          LoadChildConsultation(0, -1)
          ' Marks the loaded rows Unchanged. Without this, a later Update on the same dataset
          ' would find them in the Added state and take the insert branch.
          dataSet.AcceptChanges()
        Finally
          Me.Cleanup()
        End Try
      End If
      Return 0

		End Function
		'************************************************************************
		'
		' FillByConsultationGUID Method
		'
		' Syntax: public bool FillByConsultationGUID(ConsultationDataSet, Guid)
		' Parameters: consultationGUID : the key of the record
		' Returns: True if the record was found
		' Description: get just the first record fetched (chosen according to the
		'              order by rule) from the DB structure
		'
		'************************************************************************

		Public Overridable Function FillByConsultationGUID(ByVal dataSet As ConsultationDataSet, ByVal consultationGUID As Guid) As Boolean Implements IConsultationDataAdapter.FillByConsultationGUID
			' The connection is taken inside the Try, so Cleanup also runs when taking it
			' fails.
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ConsultationSet = dataSet
				' The row from NewConsultationRow is not added to the table; it only carries the
				' key in rowConsultation for the load that follows.
				rowConsultation = ConsultationSet.Consultation.NewConsultationRow()
				rowConsultation.ConsultationGUID = consultationGUID
				LoadByConsultationGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			' RcdFound25 is read after Cleanup. Zero means nothing was loaded, and the dataset is
			' then left as AcceptChanges found it.
			If (RcdFound25 = 0) Then Return False
			Return True
		End Function
		'************************************************************************
		'
		' FillByAppointmentGUID Method
		'
		' Syntax: public int FillByAppointmentGUID(ConsultationDataSet, Guid)
		' Parameters: appointmentGUID : the queried parameter
		' Returns: 0
		' Description: get all records fetched (chosen according to the
		'              order by rule) from the DB structure
		'
		'************************************************************************

		Public Overridable Function FillByAppointmentGUID(ByVal dataSet As ConsultationDataSet, ByVal appointmentGUID As Guid) As Integer Implements IConsultationDataAdapter.FillByAppointmentGUID

			' InitializeMembers runs before the Try, so if it throws, Cleanup does not run for
			' this call.
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ConsultationSet = dataSet
				' As in FillByConsultationGUID, a detached row in rowConsultation carries the
				' appointment key to the load.
				rowConsultation = ConsultationSet.Consultation.NewConsultationRow()
				rowConsultation.AppointmentGUID = appointmentGUID
				' Loads every consultation of the appointment. Finding none is not an error: the
				' dataset stays unchanged and 0 is still returned.
				LoadByAppointmentGUID(0, -1)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function
		'************************************************************************
		'
		' FillPageByAppointmentGUID Method
		'
		' Syntax: public int FillPageByAppointmentGUID
		' Parameters: Guid 
		'		startRow : whence to start, 
		'       maxRows : maximum 
		' Returns: 0
		' Description: get the selected records fetched (chosen according to the
		'              order by rule) from the DB structure
		'
		'************************************************************************

		Public Overridable Function FillPageByAppointmentGUID(ByVal dataSet As ConsultationDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IConsultationDataAdapter.FillPageByAppointmentGUID

			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ConsultationSet = dataSet
				rowConsultation = ConsultationSet.Consultation.NewConsultationRow()
				rowConsultation.AppointmentGUID = appointmentGUID
				' Same as FillByAppointmentGUID, except that the caller's startRow and maxRows
				' replace the whole-result pair 0 and -1.
				LoadByAppointmentGUID(startRow, maxRows)
				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function


		'
		' GetRecordCountByAppointmentGUID Method
		' 
		' Syntax: public int GetRecordCountByAppointmentGUID(appointmentGUID)
		' Parameters: 
		'		appointmentGUID : The queried parameter. 
		' Returns: the number of records found
		' Description: returns the total number of records.
		'

		Public Overridable Function GetRecordCountByAppointmentGUID(ByVal appointmentGUID As Guid) As Integer Implements IConsultationDataAdapter.GetRecordCountByAppointmentGUID

			Dim res As Integer
			Try
				' InitializeMembers and the count are both inside the Try, so Cleanup also runs
				' when building the DataStore or taking the connection fails.
				InitializeMembers()
				res = GetInternalRecordCountByAppointmentGUID(appointmentGUID)
			Finally
				Cleanup()
			End Try
			Return res

		End Function
		'
		' GetInternalRecordCountByAppointmentGUID Method
		' 
		' Syntax: private int GetInternalRecordCountByAppointmentGUID(appointmentGUID)
		' Parameters: 
		'		appointmentGUID : The queried parameter.
		' Returns: the number of records found
		' Description: returns the total number of records.
		'
		Private Function GetInternalRecordCountByAppointmentGUID(ByVal appointmentGUID As Guid) As Integer
			' Takes its own connection, which lets GetRecordCountByAppointmentGUID wrap it with
			' only InitializeMembers and Cleanup.
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			Dim p1 As DbParameter
			' NOLOCK lets the count read rows other transactions have not committed, so the number
			' may differ from what a later fill returns.
			cmConsultationSelect1 = connDefault.GetCommand("SELECT COUNT(*) FROM [Consultation] WITH (NOLOCK) WHERE [AppointmentGUID] = @AppointmentGUID ", False)

			' The parameter is added only when the command has none, so a command that already
			' carries @AppointmentGUID just gets its value set at index 0.
			If (cmConsultationSelect1.IDbCommand.Parameters.Count = 0) Then
				p1 = dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid)

				cmConsultationSelect1.IDbCommand.Parameters.Add(p1)
			End If

			cmConsultationSelect1.SetParameterGuid(0, appointmentGUID)

			ConsultationSelect1 = cmConsultationSelect1.FetchData()
			' A DBNull first column is counted as 0 rather than passed to GetInt32, which would
			' throw on it.
			If ConsultationSelect1.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ConsultationSelect1.GetInt32(0)
			End If
			' The reader is closed before returning, so Cleanup gets back a connection with no
			' open reader from this query.
			ConsultationSelect1.Close()
			Return recordCount

		End Function

		''' <summary>
		''' A ConsultationDataSet is filled in place. Any other dataset receives the rows through
		''' Merge, which brings in the Consultation table if it is missing. Merged rows arrive
		''' Unchanged, because the temporary set has already had AcceptChanges called on it.
		''' </summary>
		Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IConsultationDataAdapter.Fill
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            ' Stores the typed set, or Nothing, in the shared field before the nested Fill, which
            ' runs InitializeMembers and sets the field again.
            ConsultationSet = TryCast(dataSet, ConsultationDataSet)
            If (Not ConsultationSet Is Nothing) Then
                Return Fill(ConsultationSet)
            End If

            'Create the required ConsultationDataSet
            ConsultationSet = New ConsultationDataSet()

            'Fill the dataset with the data
            Fill(ConsultationSet)

            'Merge the temporary dataset in the dataset sent by parameter
            dataSet.Merge(ConsultationSet)

            'Return success (0)
            Return 0
		End Function

		''' <summary>
		''' Pages over all rows without any key filter; it is the paged form of the keyless Fill.
		''' </summary>
		Public Overridable Function FillPage(ByVal dataSet As ConsultationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IConsultationDataAdapter.FillPage
			InitializeMembers()
			Try
				connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
				ConsultationSet = dataSet
				LoadChildConsultation(startRow, maxRows)

				dataSet.AcceptChanges()
			Finally
				Cleanup()
			End Try
			Return 0
		End Function

		''' <summary>
		''' Counts every row of the table; the InitializeMembers, count and Cleanup sequence matches
		''' GetRecordCountByAppointmentGUID.
		''' </summary>
		Public Overridable Function GetRecordCount() As Integer Implements IConsultationDataAdapter.GetRecordCount
			Dim res As Integer
			Try
				InitializeMembers()
				res = GetInternalRecordCount()
			Finally
				Cleanup()
			End Try
			Return res
		End Function

		Private Function GetInternalRecordCount() As Integer
			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
			' No WHERE clause and no parameters, so the command needs no parameter setup, unlike
			' the count per appointment.
			cmConsultationSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Consultation] WITH (NOLOCK) " & _
					"", False)

			ConsultationSelect2 = cmConsultationSelect2.FetchData()
			If ConsultationSelect2.IsDBNull(0) Then
				recordCount = 0
			Else
				recordCount = ConsultationSelect2.GetInt32(0)
			End If
			ConsultationSelect2.Close()
			Return recordCount
		End Function

		''' <summary>
		''' Builds the array once and returns the same array on later calls, so a Value set by the
		''' caller persists into the next keyless Fill on this instance.
		''' </summary>
		Public Overridable Function GetFillParameters() As IDataParameter() Implements vellaLix.MPBF.IConsultationDataAdapter.GetFillParameters
			If fillDataParameters Is Nothing Then
				' GetFactory throws ArgumentException when the System.Data.SqlClient provider is
				' not registered in the configuration.
				Dim parameter As Data.Common.DbParameter = DbProviderFactories.GetFactory("System.Data.SqlClient").CreateParameter

				parameter.ParameterName = "ConsultationGUID"
				parameter.DbType = DbType.Guid

				' A one-element array: Fill reads only index 0, and its Value is turned into a
				' Guid through ToString.
				fillDataParameters = New DbParameter() {parameter}
			End If
			Return fillDataParameters
		End Function 'GetFillParameters

		'   Update method.
		'************************************************************************
		'
		' Update Method
		'
		' Syntax: public int Update(DataSet dataSet)
		' Parameters: DataSet dataSet. 
		' 		dataSet : the dataset containing the rows to be updated - depending upon the rowState each row will
		'                 be either inserted, updated, deleted - according to the business rules of the CoreMDA.
		' Returns: 0
		' Description: Rows in ConsultationSet are either deleted, inserted or updated
		'              in the DB according to their RowState.
		'************************************************************************

		Public Overloads Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IConsultationDataAdapter.Update
			' The connection is taken before the type check, so a dataset that is not a
			' ConsultationDataSet still opens one, which Cleanup then releases before the
			' exception is thrown.
			InitializeMembers()
			ConsultationSet = TryCast(dataSet, ConsultationDataSet)

			connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

			If (Not ConsultationSet Is Nothing) Then
				Try
					' Every insert, update and delete of this call runs under this one
					' transaction, so a failure on any row undoes the rows already written.
					connDefault.BeginTransaction()


					' rowConsultation is the shared field, so the Read, Insert, Delete and Update
					' methods called in the loop work on the current row through it.
					For Each rowConsultation In ConsultationSet.Consultation

						' Rows that IsRowChanged does not report are skipped without any database
						' call.
						If IsRowChanged(rowConsultation) Then
							ReadRowConsultation()

							' Only Added rows are inserted. Any other changed row goes to Delete
							' or UpdateConsultation depending on _Gxremove as it stands after
							' ReadRowConsultation.
							If rowConsultation.RowState = DataRowState.Added Then
								InsertConsultation()
							Else
								If _Gxremove Then
									Delete()
								Else
									UpdateConsultation()
								End If
							End If
						End If
					Next

					' The commit comes before AcceptChanges, so if the commit throws, the Catch
					' rolls back and the rows keep their states for a retry.
					connDefault.Commit()


					' Called on the whole dataset, so changed rows in other tables of a typed set
					' are also marked Unchanged.
					dataSet.AcceptChanges()


				Catch exp As Exception
					' Rolls back for an exception from any row or from the commit, then throws the
					' same exception to the caller; Cleanup still runs in the Finally.
					connDefault.Rollback()
					Throw exp

				Finally
					Cleanup()


				End Try
			Else
				Me.Cleanup()
				' Reached when the dataset is Nothing or not a ConsultationDataSet. No transaction
				' has been started, so there is nothing to roll back.
				Throw New ArgumentException(resourceManager.GetString("nulldset"))
			End If

			Return 0
		End Function

		'   Load methods.
		'******************************************************************
		'
		' Load<level> Methods
		'
		' Syntax: private int Load()  and  LoadByKey()
		' Parameters: none. 
		' Returns: void.
		' Description: Fills the tables with data from the DB.
		'				Load is used to load all records of a level, and LoadByKey
		'				is used to load a particular record.
		'********************************************************************

		Private Sub LoadRowConsultation()
			' Simply forwards to AddRowConsultation; the work is done there.
			AddRowConsultation()
		End Sub


	End Class
End Namespace
