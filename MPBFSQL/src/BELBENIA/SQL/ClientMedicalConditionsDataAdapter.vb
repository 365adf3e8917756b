' Holds the adapter's shared state and plumbing: the typed DataSet and current row that every load
' and write step works on, the events raised around each write, and the IDataAdapter properties.
' It also provides per-call setup and teardown, and the exception types thrown for missing,
' locked, changed or duplicate rows and missing parents. InitializeMembers must run at the start
' of every operation to reset this state and create the DataStore, and Cleanup must follow to
' dispose it. Because the state lives in fields, one instance can serve only one call at a time.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Runtime.Serialization
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.Sql
Imports Deklarit.Utils
Imports Deklarit.Security

Namespace MPBF.SQL
Partial Public Class ClientMedicalConditionsDataAdapter
	Implements System.Data.IDataAdapter
	Implements IClientMedicalConditionsDataAdapter

	' Member variables.
	Private ClientMedicalConditionsSet As ClientMedicalConditionsDataSet
	''' <summary>
	''' Transaction the connection is obtained for; if none is set, Initialize takes one from the
	''' thread's named data slot.
	''' </summary>
	Private daCurrentTransaction As IDbTransaction

	''' <summary>
	''' Row currently being loaded or written, shared by every scan and write step instead of being
	''' passed as a parameter.
	''' </summary>
	Private rowClientMedicalConditions As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow
	''' <summary>
	''' Created on the first GetFillParameters call; its first Value selects the row that Fill
	''' loads.
	''' </summary>
	Private fillDataParameters() As DbParameter
	''' <summary>
	''' This column order fixes the reader indices 0, 1 and 2 used when records are copied into
	''' rows.
	''' </summary>
	Private ReadOnly m_SelectString22 As String = "TM1.[ClientMedicalConditionGUID], TM1.[ClientGUID], TM1.[MedicalConditionGUID]"

	Public Delegate Sub ClientMedicalConditionsUpdateEventHandler(ByVal sender As Object, ByVal e As ClientMedicalConditionsEventArgs)

	''' <summary>
	''' Raised after each insert, update or delete statement succeeds, while the transaction is
	''' still open.
	''' </summary>
	Public Event ClientMedicalConditionsUpdated As ClientMedicalConditionsUpdateEventHandler
	Private Overloads Sub OnClientMedicalConditionsUpdated(ByVal e As ClientMedicalConditionsEventArgs)
		RaiseEvent ClientMedicalConditionsUpdated(Me, e)
	End Sub

	''' <summary>
	''' Raised before each write statement with the row and its mode; a handler that throws stops
	''' Update and rolls back its transaction.
	''' </summary>
	Public Event ClientMedicalConditionsUpdating As ClientMedicalConditionsUpdateEventHandler
	Private Overloads Sub OnClientMedicalConditionsUpdating(ByVal e As ClientMedicalConditionsEventArgs)
		RaiseEvent ClientMedicalConditionsUpdating(Me, e)
	End Sub

	''' <summary>
	''' Carries the affected row and the statement type to Updating and Updated handlers.
	''' </summary>
	Public Class ClientMedicalConditionsEventArgs
		Inherits EventArgs
		Private m_statementType As StatementType
		Private m_dataRow As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow

		Public Sub New (ByVal row As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow, ByVal statementType As StatementType)
			MyBase.New
			m_dataRow = row
			m_statementType = statementType
		End Sub

		Public ReadOnly Property StatementType() As StatementType
		Get
			StatementType = m_statementType
		End Get
		End Property

		Public Property Row() As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow
		Get
			Row = m_dataRow
		End Get
		Set(ByVal value As ClientMedicalConditionsDataSet.ClientMedicalConditionsRow)
			m_dataRow = value
		End Set
		End Property
	End Class

	' Other declarations.
	Private RcdFound22 As Short
	Private IsModified As Short
	''' <summary>
	''' Last count read by a GetInternalRecordCount method.
	''' </summary>
	Private recordCount As Integer
	Private scmdbuf As String
	Private m_WhereString As String
	''' <summary>
	''' True while the row being written was Deleted in the DataSet, as set by ReadRow.
	''' </summary>
	Private _Gxremove As Boolean

	''' <summary>
	''' Original ClientGUID and MedicalConditionGUID of the row being written, which the concurrency
	''' check compares with the stored row. Initialize sets them to a bare Object, which equals no
	''' Guid.
	''' </summary>
	Private m__ClientGUIDOriginal As Object
	Private m__MedicalConditionGUIDOriginal As Object

	Private dsDefault as DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager

	''' <summary>
	''' Resets state for a new operation. It replaces the typed set with an empty one, reloads
	''' resources and fields, and creates a new SQL Server DataStore over the configured connection
	''' string, which Cleanup disposes.
	''' </summary>
	Private Sub InitializeMembers()
		ClientMedicalConditionsSet = New ClientMedicalConditionsDataSet()
		Initialize()
		dsDefault = new DataStore(new SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
	End Sub

	Public Property Transaction() As IDbTransaction
	Get
		Transaction = daCurrentTransaction
	End Get
	Set(ByVal value As IDbTransaction)
		daCurrentTransaction = value
	End Set
	End Property

	''' <summary>
	''' Always reports Passthrough; the setter ignores its value.
	''' </summary>
	Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
	Get
		MissingMappingAction = System.Data.MissingMappingAction.Passthrough
	End Get
	Set(ByVal Value As MissingMappingAction)
	End Set
	End Property

	''' <summary>
	''' Always reports Ignore; the setter ignores its value.
	''' </summary>
	Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
	Get
		MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
	End Get
	Set(ByVal Value As MissingSchemaAction)
	End Set
	End Property

	''' <summary>
	''' Returns a new empty collection on every get, so mappings added to it are not kept.
	''' </summary>
	Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
	Get
		Dim tableMaps As DataTableMappingCollection = New DataTableMappingCollection()
		TableMappings = tableMaps
	End Get
	End Property

	''' <summary>
	''' Returns the tables already in dataSet without reading any schema from the database;
	''' schemaType is not used.
	''' </summary>
	Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim schemaTables(dataSet.Tables.Count - 1) As DataTable
		dataSet.Tables.CopyTo(schemaTables, 0)
		Return schemaTables
	End Function

	Private Sub Initialize()
		resourceManager = Deklarit.Utils.ResourceManager.Instance
		resourceManagerTables = new System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
		Me.RcdFound22 = 0
		Me.scmdbuf = ""
		Me.recordCount = 0
		Me._Gxremove = false
		Me.m__ClientGUIDOriginal = new Object
		Me.m__MedicalConditionGUIDOriginal = new Object
		Me.IsModified = 0
		Me.m_WhereString = ""

		' Picks up a transaction stored in the thread's named data slot, so the adapter joins work
		' already under way on this thread; a Transaction set explicitly is kept.
		If me.Transaction is nothing Then
			Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
		End If
  	End Sub

	''' <summary>
	''' Disposes the DataStore created by the last InitializeMembers.
	''' </summary>
	Protected Sub Cleanup()
		dsDefault.Dispose()
   	End Sub

	#Region "Nested types"
	''' <summary>
	''' Thrown by Fill when no row has the requested primary key.
	''' </summary>
	<Serializable()> Public class ClientMedicalConditionsNotFoundException
		Inherits DataNotFoundException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class

	''' <summary>
	''' Thrown when the row's ClientGUID matches no Client row.
	''' </summary>
	<Serializable()> Public class ClientForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class
	''' <summary>
	''' Thrown when the row's MedicalConditionGUID matches no MedicalConditions row.
	''' </summary>
	<Serializable()> Public class MedicalConditionsForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class
	''' <summary>
	''' Thrown when a foreign key error is reported but both parent rows are found.
	''' </summary>
	<Serializable()> Public class ForeignKeyNotFoundException
		Inherits Deklarit.ForeignKeyNotFoundException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class

	''' <summary>
	''' Thrown when the concurrency check cannot lock the stored row.
	''' </summary>
	<Serializable()> Public class ClientMedicalConditionsDataLockedException
		Inherits DataLockedException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class

	''' <summary>
	''' Thrown when the stored row is gone or differs from the originals that were loaded.
	''' </summary>
	<Serializable()> Public class ClientMedicalConditionsDataChangedException
		Inherits DataChangedException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class

	''' <summary>
	''' Thrown when an insert hits a key that already exists.
	''' </summary>
	<Serializable()> Public class ClientMedicalConditionsDuplicateKeyException
		Inherits DuplicateKeyException

		Public Sub New ()
			MyBase.New
		End Sub
		Public Sub New (ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New (ByVal message As String, ByVal inner As Exception)
			MyBase.New(message, inner)
		End Sub
		Protected Sub New (ByVal info As SerializationInfo, ByVal context As StreamingContext)
			MyBase.New(info, context)
		End Sub
	End class

  #End Region

End Class
End Namespace
