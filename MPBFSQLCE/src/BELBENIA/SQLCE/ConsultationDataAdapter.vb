' Loads rows of the Consultation table from a SQL Server Compact database into a
' ConsultationDataSet, counts them, and writes the dataset's pending row changes back, while also
' implementing the general IDataAdapter contract. The load methods that reach the database all
' follow one order: InitializeMembers builds a fresh DataStore, a read-write connection is taken
' from it for the current Transaction, the caller's dataset goes into ConsultationSet, a load
' helper runs against that shared state, AcceptChanges is called, and Cleanup runs in a Finally
' block. Keyed loads hand their key to the helpers through a detached row in rowConsultation,
' because the helpers receive only paging values. Update writes every changed row inside one
' connection transaction and accepts the dataset's changes only after the commit.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Partial Public Class ConsultationDataAdapter
    Inherits Object
    Implements System.Data.IDataAdapter, IConsultationDataAdapter


        #Region " Class Member Declarations "
    ''' <summary>
    ''' The dataset the current operation reads into or writes from. InitializeMembers replaces it
    ''' with an empty set, and each load or update then points it at the caller's dataset, so the
    ''' helpers fill and read the caller's own rows.
    ''' </summary>
    Private ConsultationSet As ConsultationDataSet
    ''' <summary>
    ''' InitializeMembers does not reset this, so it survives from call to call. Each operation
    ''' passes it to GetReadWriteConnection when it opens its connection.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' During a keyed load this holds a detached row that carries only the search key. During
    ''' Update it holds the row currently being written, because the write helpers take no
    ''' arguments.
    ''' </summary>
    Private rowConsultation As ConsultationDataSet.ConsultationRow
    ''' <summary>
    ''' Created lazily by GetFillParameters and never cleared by InitializeMembers. A Value set on
    ''' its first element therefore keeps steering Fill(ConsultationDataSet) to a single-key load on
    ''' every later call, until that Value is set back to Nothing.
    ''' </summary>
    Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()


    ''' <summary>
    ''' Runs at the start of each public load, count and update path, either directly or through the
    ''' method it delegates to. Each call therefore works with a new DataStore built from
    ''' Configuration.ConnectionString as it stands at that moment, and with a new empty
    ''' ConsultationSet.
    ''' </summary>
    Private Sub InitializeMembers()
        ' This empty set stands only until the operation assigns the caller's dataset to the
        ' field.
        ConsultationSet = New ConsultationDataSet()
        Me.Initialize()
        ' The DataStore is given the SQL CE handler, the configured connection string and the
        ' transaction slot name from DeklaritTransaction. Every connection used by this adapter's
        ' operations is then taken from it.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

    ''' <remarks>
    ''' Sets or returns the transaction for this data adapter.
    ''' </remarks>
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            ' The value is only stored here. It takes effect when the next operation opens its
            ' connection through GetReadWriteConnection, so it must be set before the call it
            ' should cover.
            Me.daCurrentTransaction = Value
        End Set
    End Property

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Reading always gives Passthrough. The setter is empty, so an assigned value is
            ' dropped.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' Reading always gives Ignore, and an assigned value is dropped by the empty setter.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' Each read builds a new, empty DataTableMappingCollection, so a mapping added to one
            ' read is not present on the next.
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    Public Event ConsultationUpdated As ConsultationUpdateEventHandler

    Public Event ConsultationUpdating As ConsultationUpdateEventHandler

    ''' <summary>
    ''' After LoadByConsultationGUID, FillByConsultationGUID turns a zero in this field into False
    ''' and any other value into True.
    ''' </summary>
    Private RcdFound25 As Int16
    Private IsModified As Int16
    ''' <summary>
    ''' Holds the last COUNT(*) result read by the count methods, which return it. A NULL result is
    ''' stored as 0.
    ''' </summary>
    Private recordCount As Integer
    Private scmdbuf As String

    Private m_WhereString As String
    ''' <summary>
    ''' Column list of the Consultation table under the alias TM1. It covers the key
    ''' ConsultationGUID, AppointmentGUID and the numbered CBool, CNumeric and CText columns, in a
    ''' fixed order that does not follow their numbering.
    ''' </summary>
    Private ReadOnly m_SelectString25 As String = "TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49], TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19]"
    ''' <summary>
    ''' During Update, a changed row that is not Added goes to Delete when this is True after
    ''' ReadRowConsultation, and to UpdateConsultation when it is False.
    ''' </summary>
    Private _Gxremove As Boolean


    ''' <summary>
    ''' Rebuilt by InitializeMembers on each operation. All connections in this class are taken from
    ''' it.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' The connection of the running operation. Update begins, commits or rolls back its
    ''' transaction, and the count queries build their commands on it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ''' <summary>
    ''' The command and reader pair for the count by AppointmentGUID. The Select2 pair below serves
    ''' the whole-table count.
    ''' </summary>
    Private cmConsultationSelect1 As Deklarit.Data.ReadWriteCommand
    Private ConsultationSelect1 As System.Data.IDataReader
    Private cmConsultationSelect2 As Deklarit.Data.ReadWriteCommand
    Private ConsultationSelect2 As System.Data.IDataReader
    Private cmConsultationSelect4 As Deklarit.Data.ReadWriteCommand
    Private ConsultationSelect4 As System.Data.IDataReader
    Private Gx_mode As System.Data.StatementType
    Private sMode25 As System.Data.StatementType

    ''' <summary>
    ''' These fields are typed as Object so they can hold a boxed column value or DBNull. Their
    ''' names match the columns in m_SelectString25, apart from ConsultationGUID.
    ''' </summary>
    Private m__CNumeric1Original As Object
    Private m__CNumeric2Original As Object
    Private m__CNumeric3Original As Object
    Private m__CNumeric4Original As Object
    Private m__CNumeric5Original As Object
    Private m__CNumeric6Original As Object
    Private m__CNumeric7Original As Object
    Private m__CNumeric8Original As Object
    Private m__CNumeric9Original As Object
    Private m__CNumeric10Original As Object
    Private m__CNumeric11Original As Object
    Private m__CNumeric12Original As Object
    Private m__CNumeric13Original As Object
    Private m__CNumeric14Original As Object
    Private m__CNumeric15Original As Object
    Private m__CText1Original As Object
    Private m__CText2Original As Object
    Private m__CText3Original As Object
    Private m__CText4Original As Object
    Private m__CText5Original As Object
    Private m__CText6Original As Object
    Private m__CText7Original As Object
    Private m__CText8Original As Object
    Private m__CText9Original As Object
    Private m__CText10Original As Object
    Private m__CText11Original As Object
    Private m__CText12Original As Object
    Private m__CText13Original As Object
    Private m__CText14Original As Object
    Private m__CText15Original As Object
    Private m__CText16Original As Object
    Private m__CText17Original As Object
    Private m__CText18Original As Object
    Private m__CText19Original As Object
    Private m__CText20Original As Object
    Private m__CBool1Original As Object
    Private m__CBool2Original As Object
    Private m__CBool3Original As Object
    Private m__CBool4Original As Object
    Private m__CBool5Original As Object
    Private m__CBool6Original As Object
    Private m__CBool7Original As Object
    Private m__CBool8Original As Object
    Private m__CBool9Original As Object
    Private m__CBool10Original As Object
    Private m__CText21Original As Object
    Private m__CText22Original As Object
    Private m__CText23Original As Object
    Private m__CText24Original As Object
    Private m__CText25Original As Object
    Private m__CText26Original As Object
    Private m__CText27Original As Object
    Private m__CText28Original As Object
    Private m__CText29Original As Object
    Private m__CText30Original As Object
    Private m__CText31Original As Object
    Private m__CText32Original As Object
    Private m__CText33Original As Object
    Private m__CText34Original As Object
    Private m__CText35Original As Object
    Private m__CText36Original As Object
    Private m__CText37Original As Object
    Private m__CText38Original As Object
    Private m__CText39Original As Object
    Private m__CText40Original As Object
    Private m__CText41Original As Object
    Private m__CText42Original As Object
    Private m__CText43Original As Object
    Private m__CText44Original As Object
    Private m__CText45Original As Object
    Private m__CText46Original As Object
    Private m__CText47Original As Object
    Private m__CText48Original As Object
    Private m__CText49Original As Object
    Private m__CText50Original As Object
    Private m__CText51Original As Object
    Private m__CText52Original As Object
    Private m__CText53Original As Object
    Private m__CText54Original As Object
    Private m__CText55Original As Object
    Private m__CText56Original As Object
    Private m__CText57Original As Object
    Private m__CText58Original As Object
    Private m__CText59Original As Object
    Private m__CText60Original As Object
    Private m__CText61Original As Object
    Private m__CText62Original As Object
    Private m__CText63Original As Object
    Private m__CText64Original As Object
    Private m__CText65Original As Object
    Private m__CBool11Original As Object
    Private m__CBool12Original As Object
    Private m__CBool13Original As Object
    Private m__CBool14Original As Object
    Private m__CBool15Original As Object
    Private m__CBool16Original As Object
    Private m__CBool17Original As Object
    Private m__CBool18Original As Object
    Private m__CBool19Original As Object
    Private m__CBool20Original As Object
    Private m__CBool21Original As Object
    Private m__CBool22Original As Object
    Private m__CBool23Original As Object
    Private m__CBool24Original As Object
    Private m__CBool25Original As Object
    Private m__CBool26Original As Object
    Private m__CBool27Original As Object
    Private m__CBool28Original As Object
    Private m__CBool29Original As Object
    Private m__CBool30Original As Object
    Private m__CBool31Original As Object
    Private m__CBool32Original As Object
    Private m__CBool33Original As Object
    Private m__CBool34Original As Object
    Private m__CBool35Original As Object
    Private m__CBool36Original As Object
    Private m__CBool37Original As Object
    Private m__CBool38Original As Object
    Private m__CBool39Original As Object
    Private m__CBool40Original As Object
    Private m__CBool41Original As Object
    Private m__CBool42Original As Object
    Private m__CBool43Original As Object
    Private m__CBool44Original As Object
    Private m__CBool45Original As Object
    Private m__CBool46Original As Object
    Private m__CBool47Original As Object
    Private m__CBool48Original As Object
    Private m__CBool49Original As Object
    Private m__CBool50Original As Object
    Private m__CBool51Original As Object
    Private m__CBool52Original As Object
    Private m__CBool53Original As Object
    Private m__CBool54Original As Object
    Private m__CBool55Original As Object
    Private m__CBool56Original As Object
    Private m__CBool57Original As Object
    Private m__CBool58Original As Object
    Private m__CBool59Original As Object
    Private m__CBool60Original As Object
    Private m__CBool61Original As Object
    Private m__CBool62Original As Object
    Private m__CBool63Original As Object
    Private m__CBool64Original As Object
    Private m__CBool65Original As Object
    Private m__CBool66Original As Object
    Private m__CBool67Original As Object
    Private m__CBool68Original As Object
    Private m__CBool69Original As Object
    Private m__CBool70Original As Object
    Private m__CBool71Original As Object
    Private m__CBool72Original As Object
    Private m__CBool73Original As Object
    Private m__CBool74Original As Object
    Private m__CBool75Original As Object
    Private m__CBool76Original As Object
    Private m__CBool77Original As Object
    Private m__CBool78Original As Object
    Private m__CBool79Original As Object
    Private m__CBool80Original As Object
    Private m__CBool81Original As Object
    Private m__CBool82Original As Object
    Private m__CBool83Original As Object
    Private m__CBool84Original As Object
    Private m__CBool85Original As Object
    Private m__CBool86Original As Object
    Private m__CBool87Original As Object
    Private m__CBool88Original As Object
    Private m__CBool89Original As Object
    Private m__CBool90Original As Object
    Private m__CBool91Original As Object
    Private m__CBool92Original As Object
    Private m__CBool93Original As Object
    Private m__CBool94Original As Object
    Private m__CBool95Original As Object
    Private m__CBool96Original As Object
    Private m__CBool97Original As Object
    Private m__CBool98Original As Object
    Private m__CBool99Original As Object
    Private m__CBool100Original As Object
    Private m__CBool101Original As Object
    Private m__CBool102Original As Object
    Private m__CBool103Original As Object
    Private m__CBool104Original As Object
    Private m__CBool105Original As Object
    Private m__CBool106Original As Object
    Private m__CBool107Original As Object
    Private m__CBool108Original As Object
    Private m__CBool109Original As Object
    Private m__CBool110Original As Object
    Private m__CBool111Original As Object
    Private m__CBool112Original As Object
    Private m__CBool113Original As Object
    Private m__CBool114Original As Object
    Private m__CBool115Original As Object
    Private m__CBool116Original As Object
    Private m__CBool117Original As Object
    Private m__CBool118Original As Object
    Private m__CBool119Original As Object
    Private m__CBool120Original As Object
    Private m__CBool121Original As Object
    Private m__CBool122Original As Object
    Private m__CBool123Original As Object
    Private m__CBool124Original As Object
    Private m__CBool125Original As Object
    Private m__CBool126Original As Object
    Private m__CBool127Original As Object
    Private m__CBool128Original As Object
    Private m__CBool129Original As Object
    Private m__CBool130Original As Object
    Private m__CBool131Original As Object
    Private m__CBool132Original As Object
    Private m__CBool133Original As Object
    Private m__CBool134Original As Object
    Private m__CBool135Original As Object
    Private m__CBool136Original As Object
    Private m__CBool137Original As Object
    Private m__CBool138Original As Object
    Private m__CBool139Original As Object
    Private m__CBool140Original As Object
    Private m__CNumeric16Original As Object
    Private m__CNumeric17Original As Object
    Private m__CNumeric18Original As Object
    Private m__CNumeric19Original As Object
    Private m__CNumeric20Original As Object
    Private m__CNumeric21Original As Object
    Private m__CNumeric22Original As Object
    Private m__CNumeric23Original As Object
    Private m__CNumeric24Original As Object
    Private m__CNumeric25Original As Object
    Private m__CNumeric26Original As Object
    Private m__CNumeric27Original As Object
    Private m__CNumeric28Original As Object
    Private m__CNumeric29Original As Object
    Private m__CNumeric30Original As Object
    Private m__CNumeric31Original As Object
    Private m__CNumeric32Original As Object
    Private m__CNumeric33Original As Object
    Private m__CNumeric34Original As Object
    Private m__CNumeric35Original As Object
    Private m__CNumeric36Original As Object
    Private m__CNumeric37Original As Object
    Private m__CNumeric38Original As Object
    Private m__CNumeric39Original As Object
    Private m__CNumeric40Original As Object
    Private m__CNumeric41Original As Object
    Private m__CNumeric42Original As Object
    Private m__CNumeric43Original As Object
    Private m__CNumeric44Original As Object
    Private m__CNumeric45Original As Object
    Private m__CNumeric46Original As Object
    Private m__CNumeric47Original As Object
    Private m__CNumeric48Original As Object
    Private m__CNumeric49Original As Object
    Private m__CNumeric50Original As Object
    Private m__CNumeric51Original As Object
    Private m__CNumeric52Original As Object
    Private m__CNumeric53Original As Object
    Private m__CNumeric54Original As Object
    Private m__CNumeric55Original As Object
    Private m__CNumeric56Original As Object
    Private m__CNumeric57Original As Object
    Private m__CNumeric58Original As Object
    Private m__CNumeric59Original As Object
    Private m__CNumeric60Original As Object
    Private m__CNumeric61Original As Object
    Private m__CNumeric62Original As Object
    Private m__CNumeric63Original As Object
    Private m__CNumeric64Original As Object
    Private m__CNumeric65Original As Object
    Private m__CNumeric66Original As Object
    Private m__CNumeric67Original As Object
    Private m__CNumeric68Original As Object
    Private m__CNumeric69Original As Object
    Private m__CNumeric70Original As Object
    Private m__AppointmentGUIDOriginal As Object

    #End Region

    #Region " Methods "
    
      #Region " Table Level "
    ''' <summary>
    ''' Reads no schema from the database and ignores schemaType. It simply returns the tables
    ''' already present in dataSet.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

        ' The array bound is Count - 1. A dataset with two tables gives bound 1 and two elements;
        ' one with no tables gives bound -1, which is an empty array.
        Dim tables As System.Data.DataTable() = New System.Data.DataTable(dataSet.Tables.Count - 1) {}

        dataSet.Tables.CopyTo(tables, 0)

        Return tables

    End Function

    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    ''' <throws><exception cref="System.Data.RowNotInTableException"></exception>
    Public Overridable Function Fill(ByVal dataSet As ConsultationDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer

        ' The record's ConsultationGUID field is cast to Guid, so a DBNull or non-Guid value
        ' throws InvalidCastException before any load. Otherwise the key load and its not-found
        ' exception apply.
        Fill = Fill(dataSet, CType(dataRecord("ConsultationGUID"), Guid))

    End Function

    Public Overridable Function Fill(ByVal dataSet As ConsultationDataSet, ByVal dataRecord As System.Data.DataRow) As Integer

        ' Same as the IDataRecord overload: the row's ConsultationGUID column must hold a Guid,
        ' and the rest of the work is the single-key Fill.
        Fill = Fill(dataSet, CType(dataRecord("ConsultationGUID"), Guid))

    End Function

    ''' <remarks>Fill one record by primary key.</remarks>
    ''' <throws><exception cref="System.InvalidOperationException">System.InvalidOperationException</exception>
    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    ''' <throws><exception cref="ConsultationDataAdapter.ConsultationNotFoundException">ConsultationDataAdapter.ConsultationNotFoundException</exception>
    ''' <throws><exception cref="System.Data.RowNotInTableException"></exception>
    Public Overridable Function Fill(ByVal dataSet As ConsultationDataSet, ByVal consultationGUID As Guid) As Integer Implements IConsultationDataAdapter.Fill

        ' FillByConsultationGUID reports a missing row by returning False. This overload turns
        ' that into ConsultationNotFoundException, whose message is the "inex" resource string
        ' formatted with the localized name of the Consultation table.
        If Not FillByConsultationGUID(dataSet,consultationGUID) Then
            Throw New ConsultationNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"),resourceManagerTables.GetString("Consultation")))
        End If

        ' Returns 0 once the row is found, not the number of rows loaded.
        Return 0

    End Function

    Public Overridable Function Fill(ByVal dataSet As ConsultationDataSet) As Integer Implements IConsultationDataAdapter.Fill

        ' If a fill by parameter override if defined
        If Me.fillDataParameters IsNot Nothing AndAlso fillDataParameters(0).Value IsNot Nothing Then

            ' A caller that has called GetFillParameters and set parameter 0 turns this into a
            ' single-key load. The Value must be a GUID string or Guid; an unset Value loads the
            ' whole table, and other text throws FormatException. This path throws
            ' ConsultationNotFoundException when no row matches, while the whole-table path
            ' returns an empty table.
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))

        Else

            ' InitializeMembers sits inside this Try, so Cleanup in the Finally runs even when
            ' building the DataStore throws.
            Try

                Me.InitializeMembers()

                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.ConsultationSet = dataSet
                ' 0 and -1 are the values the whole-table paths pass to this helper. FillPage
                ' passes the caller's startRow and maxRows to the same helper.
                LoadChildConsultation(0,-1)

                ' AcceptChanges acts on the whole dataset and marks the loaded rows Unchanged.
                ' Edits the caller had pending in this dataset before the fill also lose their
                ' pending state.
                dataSet.AcceptChanges()

            Finally

                Me.Cleanup()

            End Try

        End If

        ' Both branches end here with 0, whatever number of rows was loaded.
        Return 0

    End Function

    ''' <remarks>Fill one record by primary key.</remarks>
    ''' <throws><exception cref="System.InvalidOperationException">System.InvalidOperationException</exception>
    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    Public Overridable Function FillByConsultationGUID(ByVal dataSet As ConsultationDataSet, ByVal consultationGUID As Guid) As Boolean Implements IConsultationDataAdapter.FillByConsultationGUID

        Me.InitializeMembers()

        Try
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ConsultationSet = dataSet

            ' NewConsultationRow creates a row that is never added to the table. It only carries
            ' the key, since LoadByConsultationGUID receives just the paging values 0 and -1.
            Me.rowConsultation = Me.ConsultationSet.Consultation.NewConsultationRow
            Me.rowConsultation.ConsultationGUID = consultationGUID


            LoadByConsultationGUID(0,-1)

            ' After the load, the whole dataset, including rows the caller had changed, is marked
            ' Unchanged.
            dataSet.AcceptChanges()

        Finally

            Me.Cleanup()

        End Try

        ' This is read after Cleanup. A zero left by the load means no row matched the key, and
        ' the method returns False instead of throwing.
        If Me.RcdFound25 = 0  Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <remarks>Fill one record by primary key.</remarks>
    ''' <throws><exception cref="System.InvalidOperationException">System.InvalidOperationException</exception>
    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    Public Overridable Function FillByAppointmentGUID(ByVal dataSet As ConsultationDataSet, ByVal appointmentGUID As Guid) As Integer Implements IConsultationDataAdapter.FillByAppointmentGUID

        Me.InitializeMembers()

        Try
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ConsultationSet = dataSet

            Me.rowConsultation = Me.ConsultationSet.Consultation.NewConsultationRow
            ' The detached row carries the AppointmentGUID to LoadByAppointmentGUID. No found flag
            ' is checked afterwards, and the method returns 0 whatever was loaded.
            Me.rowConsultation.AppointmentGUID = appointmentGUID


            LoadByAppointmentGUID(0,-1)

            dataSet.AcceptChanges()

        Finally

            Me.Cleanup()

        End Try

        Return 0

    End Function

    ''' <remarks>Fill one page by an arbitrary index.</remarks>
    ''' <throws><exception cref="System.InvalidOperationException">System.InvalidOperationException</exception>
    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    Public Overridable Function FillPageByAppointmentGUID(ByVal dataSet As ConsultationDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IConsultationDataAdapter.FillPageByAppointmentGUID

        Me.InitializeMembers()

        Try
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ConsultationSet = dataSet

            Me.rowConsultation = Me.ConsultationSet.Consultation.NewConsultationRow
            Me.rowConsultation.AppointmentGUID = appointmentGUID


            ' startRow and maxRows go to the helper unchanged. FillByAppointmentGUID calls the
            ' same helper with 0 and -1.
            LoadByAppointmentGUID(startRow,maxRows)

            dataSet.AcceptChanges()

        Finally

            Me.Cleanup()

        End Try

        Return 0

    End Function

    Public Overridable Function GetRecordCountByAppointmentGUID(appointmentGUID as System.Guid) as Integer Implements IConsultationDataAdapter.GetRecordCountByAppointmentGUID

        Try

            Me.InitializeMembers()

            ' The Return inside the Try still lets the Finally run Cleanup before the count
            ' reaches the caller.
            Return GetInternalRecordCountByAppointmentGUID(appointmentGUID)

        Finally

            Me.Cleanup()

        End Try

    End Function

    Private Function GetInternalRecordCountByAppointmentGUID(ByVal appointmentGUID As System.Guid) As Integer

        ' The connection is opened here, after the caller has run InitializeMembers, so this
        ' private method must not be called before dsDefault exists.
        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The ? marker is filled by position, which is why the value is later set through index 0
        ' rather than by the parameter's name.
        cmConsultationSelect1 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Consultation] WHERE [AppointmentGUID] = ? ",False)

        ' Adds the single parameter only when the command has none, so a command that already
        ' carries it does not get a second one.
        If cmConsultationSelect1.IDbCommand.Parameters.Count = 0 Then

            cmConsultationSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID",SqlDbType.UniqueIdentifier))

        End If

        ' Binds the appointment key to the first parameter just before the query runs.
        cmConsultationSelect1.SetParameterGuid(0,appointmentGUID)

        ConsultationSelect1 = cmConsultationSelect1.FetchData

        ' COUNT(*) yields 0, not NULL, when nothing matches, and the NULL check maps that case to
        ' 0 as well. For example, three consultations under the given appointment give 3.
        If ConsultationSelect1.IsDBNull(0) Then

            Me.recordCount = 0

        Else

            ' The count is read as Int32 from the first column of the single result row.
            Me.recordCount = ConsultationSelect1.GetInt32(0)

        End If

        ' The reader is closed before returning, so Cleanup in the public caller runs with no
        ' reader still open on this command.
        ConsultationSelect1.Close()

        Return Me.recordCount

    End Function

    ''' <remarks>Fill the whole table.</remarks>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IConsultationDataAdapter.Fill

        ' A null dataset is rejected before any connection or DataStore is created.
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If

        ' TryCast gives Nothing when dataSet is a DataSet of another type, which is then filled
        ' by merging.
        ConsultationSet = TryCast(dataSet, ConsultationDataSet)

        If Not (ConsultationSet Is Nothing) Then
            ' A typed dataset goes straight to the typed overload. Its fill-parameter rule
            ' therefore applies here too, including the not-found exception of the single-key
            ' path.
            Return Fill(ConsultationSet)
        Else
            ' Any other DataSet gets a fresh typed set that is filled and then merged in. Merge
            ' adds the Consultation table when the caller's set lacks one and otherwise merges
            ' rows into the existing table.
            ConsultationSet = New ConsultationDataSet()
            Me.Fill(ConsultationSet)
            dataSet.Merge(ConsultationSet)
            ' The merge path also returns 0, not a row count.
            Return 0
        End If

    End Function

    ''' <remarks>Fill one page by an arbitrary index.</remarks>
    ''' <throws><exception cref="System.InvalidOperationException">System.InvalidOperationException</exception>
    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    Public Overridable Function FillPage(ByVal dataSet As ConsultationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IConsultationDataAdapter.FillPage

        Me.InitializeMembers()

        Try
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.ConsultationSet = dataSet


            ' The caller's startRow and maxRows reach the same helper that the whole-table Fill
            ' calls with 0 and -1.
            LoadChildConsultation(startRow,maxRows)

            ' As in the other loads, this marks every row in the dataset Unchanged, not only the
            ' page just read.
            dataSet.AcceptChanges()

        Finally

            Me.Cleanup()

        End Try

        Return 0

    End Function

    Public Overridable Function GetRecordCount() as Integer Implements IConsultationDataAdapter.GetRecordCount

        Try

            Me.InitializeMembers()

            ' Cleanup in the Finally runs after the count is read but before it reaches the
            ' caller.
            Return GetInternalRecordCount()

        Finally

            Me.Cleanup()

        End Try

    End Function

    Private Function GetInternalRecordCount() As Integer

        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' Counts the whole table with no parameters, so the command needs no parameter setup,
        ' unlike the count by AppointmentGUID.
        cmConsultationSelect2 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [Consultation] ",False)

        ConsultationSelect2 = cmConsultationSelect2.FetchData

        If ConsultationSelect2.IsDBNull(0) Then

            Me.recordCount = 0

        Else

            ' As above, the single COUNT(*) value is read as Int32, and a NULL would have been
            ' stored as 0.
            Me.recordCount = ConsultationSelect2.GetInt32(0)

        End If

        ConsultationSelect2.Close()

        Return Me.recordCount

    End Function

    ''' <remarks>Returns the parameter array used by the Fill method.</remarks>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' The array is built once and the same instance is returned on every call. A Value set on
        ' element 0 by any caller therefore affects all later Fill(ConsultationDataSet) calls on
        ' this adapter.
        If (Me.fillDataParameters Is Nothing) Then

            Dim param1 As SqlCeParameter

            ' The single parameter is typed UniqueIdentifier and named after the key. Fill reads
            ' its Value through ToString and parses it as a Guid.
            param1 = New SqlCeParameter("ConsultationGUID",SqlDbType.UniqueIdentifier)

            fillDataParameters = New SqlCeParameter() {param1}

        End If

        Return fillDataParameters

    End Function

    ''' <throws><exception cref="Deklarit.Data.ConstraintException">Deklarit.Data.ConstraintException</exception>
    ''' <throws><exception cref="Deklarit.Data.OptimisticLockException">Deklarit.Data.OptimisticLockException</exception>
    ''' <throws><exception cref="Deklarit.Data.DBConcurrencyException">Deklarit.Data.DBConcurrencyException</exception>
    ''' <throws><exception cref="System.InvalidOperationException">System.InvalidOperationException</exception>
    ''' <throws><exception cref="Deklarit.Business.RowErrorsException">Deklarit.Business.RowErrorsException</exception>
    ''' <throws><exception cref="System.ArgumentException">System.ArgumentException</exception>
    ''' <throws><exception cref="System.Exception">System.Exception</exception>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IConsultationDataAdapter.Update

        ' InitializeMembers and the connection are set up before the dataset type is checked. A
        ' rejected dataset therefore still reaches Cleanup in the Else branch.
        Me.InitializeMembers()

        ' TryCast gives Nothing for Nothing and for any other DataSet type, and both reach the
        ' ArgumentException below.
        Me.ConsultationSet = TryCast(dataSet,ConsultationDataSet)

        Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not (Me.ConsultationSet Is Nothing) Then

            Try

                ' One transaction covers every row of this call, so all writes commit together or,
                ' through the Catch, roll back together.
                Me.connDefault.BeginTransaction()

                For Each rowConsultation As ConsultationDataSet.ConsultationRow In Me.ConsultationSet.Consultation


                    ' Each row is copied into the shared field because ReadRowConsultation and the
                    ' insert, update and delete helpers take no arguments and work on
                    ' rowConsultation.
                    Me.rowConsultation = rowConsultation

                    ' Rows without pending changes are skipped and cause no database work.
                    If Deklarit.Data.Helpers.IsRowChanged(rowConsultation) Then

                        ' ReadRowConsultation runs before any write for the row. _Gxremove is read
                        ' only after it, so its value is the one in force for this row.
                        ReadRowConsultation()

                    ' Added rows are inserted. Every other changed row goes to Delete or
                    ' UpdateConsultation, depending on _Gxremove.
                    If Me.rowConsultation.RowState = DataRowState.Added Then

                            InsertConsultation()

                        Else

                            If Me._Gxremove Then

                                Delete()

                            Else

                                UpdateConsultation()

                            End If

                        End If

                    End If

                Next

                ' This is reached only when every row has been written. If any row or the commit
                ' throws, the dataset keeps its pending changes and row states, and the same
                ' dataset can be passed to Update again.
                Me.connDefault.Commit()

                ' After the commit, AcceptChanges marks the written rows Unchanged and removes
                ' rows in the Deleted state from their tables, so a second Update with the same
                ' dataset writes nothing again.
                dataSet.AcceptChanges()

            Catch ex As System.Exception

                ' The rollback undoes every row already written in this call. The exception is
                ' then rethrown to the caller, and the Finally still runs Cleanup.
                Me.connDefault.Rollback()

                Throw ex

            Finally

                Me.Cleanup()

            End Try

        Else
            ' This branch is reached for Nothing or for any DataSet that is not a
            ' ConsultationDataSet. Cleanup is called here because the Try and its Finally cover
            ' only the other branch.
            Me.Cleanup()
            ' The exception message is the "nulldset" resource string, whether the argument was
            ' Nothing or a DataSet of another type.
            Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If

        ' Returns 0 whatever number of rows was inserted, updated or deleted.
        Return 0

    End Function

    Private Sub LoadRowConsultation()

        ' If the record was created by the user on the application
        ' Insert it instead of read it
        AddRowConsultation()


    End Sub

      #End Region

    #End Region

End Class

End Namespace
