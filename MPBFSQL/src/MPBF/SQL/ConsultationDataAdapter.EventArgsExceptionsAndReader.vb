' Defines the event argument, exception and delegate types nested in ConsultationDataAdapter, and
' a forward-only reader over the Consultation table. ConsultationDataReader builds a fresh
' DataStore on every Open call, takes a pooled connection from it, runs a fixed SELECT and hands
' the caller the live IDataReader. The reader, connection, command and DataStore sit in fields
' shared by all three Open methods, so an instance holds at most one open query and each new Open
' releases the previous one first. Close or Dispose releases the reader, then the connection, then
' the DataStore, and a flag keeps repeated calls from doing that twice.
Option Strict On
Option Explicit On 
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit
Imports Deklarit.Application.Security
Imports Microsoft.Practices.EnterpriseLibrary.Common

Namespace MPBF.SQL

Partial Public Class ConsultationDataAdapter
    Implements IDataAdapter, IConsultationDataAdapter

    Partial Public Class ConsultationEventArgs
        Inherits System.EventArgs

        ' Use these arguments to pass the single row in an update event
        Private m_dataRow As ConsultationDataSet.ConsultationRow
        ''' <summary>
        ''' Carries one ConsultationRow to handlers of ConsultationUpdateEventHandler. The property
        ''' only stores and returns the reference with no check, so it is Nothing until whoever
        ''' raises the event sets it, and a handler that edits the row edits the same row object the
        ''' raiser holds.
        ''' </summary>
        Public Property Row() As ConsultationDataSet.ConsultationRow
            Get
                Return m_dataRow
            End Get
            Set(ByVal Value As ConsultationDataSet.ConsultationRow)
                m_dataRow = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Consultation-specific subtype of Deklarit.DataNotFoundException, so callers can catch it
    ''' alone or through the base type. The Serializable attribute together with the protected
    ''' SerializationInfo constructor below lets an instance be rebuilt after crossing a
    ''' serialization boundary such as remoting.
    ''' </summary>
    <Serializable()> _
    Public Class ConsultationNotFoundException
        Inherits Deklarit.DataNotFoundException

        ''' <summary>
        ''' Each public constructor passes its arguments unchanged to the matching base constructor,
        ''' so Message and InnerException behave exactly as in the Deklarit base.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ''' <summary>
        ''' The runtime calls this when deserializing; without it, deserializing the exception fails
        ''' even though the class is marked Serializable.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Subtype of Deklarit.ForeignKeyNotFoundException with the same forwarding constructors and
    ''' serialization support as the exception above, so a catch on the Deklarit base also catches
    ''' this one.
    ''' </summary>
    <Serializable()> _
    Public Class AppointmentsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        ''' <summary>
        ''' Needed for deserialization in the same way as in ConsultationNotFoundException.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Shares its simple name with its Deklarit base. Inside ConsultationDataAdapter the
    ''' unqualified name resolves to this nested type rather than the imported one, which is why the
    ''' base is written fully qualified on the Inherits line.
    ''' </summary>
    <Serializable()> _
    Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Subtype of Deklarit.DataLockedException with the same forwarding constructors and
    ''' serialization support as the other nested exceptions.
    ''' </summary>
    <Serializable()> _
  Public Class ConsultationDataLockedException
        Inherits Deklarit.DataLockedException

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Subtype of Deklarit.DataChangedException, built the same way as the other nested exceptions,
    ''' so callers can tell a Consultation conflict apart while still catching the base type.
    ''' </summary>
    <Serializable()> _
  Public Class ConsultationDataChangedException
        Inherits Deklarit.DataChangedException

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Subtype of Deklarit.DuplicateKeyException, built the same way as the other nested
    ''' exceptions.
    ''' </summary>
    <Serializable()> _
  Public Class ConsultationDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Handler signature for row-level update events; the handler receives the sender and a
    ''' ConsultationEventArgs whose Row holds the single row concerned.
    ''' </summary>
    Public Delegate Sub ConsultationUpdateEventHandler(ByVal sender As Object, ByVal e As ConsultationEventArgs)

End Class

''' <summary>
''' Each instance owns one DataStore, one connection, one command and one reader at a time. The
''' returned IDataReader depends on them, so the caller must finish reading it before calling Close,
''' Dispose or another Open on the same instance, each of which closes it.
''' </summary>
Public Class ConsultationDataReader
    Implements idisposable

    Private scmdbuf As String
    ' Local variable for property Dispose as Boolean
    Private m_Disposed As Boolean
    ' Local variable for property Dataset
    Private dsDefault As Deklarit.Data.DataStore
    ' Local variable for property Connection
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ' Local variable for property Command
    Private cmConsultationSelect6 As Deklarit.Data.ReadWriteCommand
    ' Local variable for property DataReader
    Private ConsultationSelect6 As System.Data.IDataReader

    ' Methods for selecting data 
    Private Sub init_reader()
        ' Dispose returns at once when the flag is already True, so after an explicit Close this
        ' does nothing; otherwise the reader an earlier caller may still be reading is closed
        ' here. Initialize and the lines that follow set the flag back to False so that the next
        ' Dispose will run again.
        If dsDefault IsNot Nothing Then Dispose()
        ' Force to call the Initialize method
        Initialize()
        ' Create DataStore 
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                                "System.Data.SqlClient", _
                                                Configuration.ConnectionString, _
                                                DeklaritTransaction.TransactionSlotName)
        ' DataReader is disposable
        m_Disposed = False
    End Sub

    ''' <summary>
    ''' Returns every consultation row. Each Open call rebuilds the DataStore and resets the
    ''' disposed flag, so an instance can be opened again after Dispose. It first releases the
    ''' reader, connection and DataStore of an earlier call.
    ''' The query reads WITH (NOLOCK), so rows being written by open transactions can appear,
    ''' including changes that are later rolled back. The order is SQL Server's uniqueidentifier
    ''' order on ConsultationGUID, not the order of insertion.
    ''' </summary>
    Public Function Open() As System.Data.IDataReader
        ' Instantiate the reader
        Me.init_reader()

        ' Create Connection
        ' Note: this method will get a connection from a pool.
        '       By this, it increases performance and scalability. 
        connDefault = dsDefault.GetReadWriteConnection()

        ' Create the sqlstring
        Dim sqlstring As String = " SELECT TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49],  TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19] FROM [Consultation] TM1 WITH (NOLOCK) ORDER BY TM1.[ConsultationGUID] "
        ' Create command object
        cmConsultationSelect6 = connDefault.GetCommand(sqlstring, False)
        ' execute the command
        ConsultationSelect6 = cmConsultationSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        ' Column positions follow the select list, not the numbers in the names: CBool120 to
        ' CBool140 are ordinals 0 to 20, CNumeric16 to CNumeric70 are 21 to 75, AppointmentGUID is
        ' 76, CBool20 to CBool119 are 77 to 176 and ConsultationGUID is 177, of 277 columns in
        ' all. The two filtered queries use the same list, so ordinal access works the same on
        ' every reader this class returns, and the lists must be changed together.
        Return ConsultationSelect6
    End Function


    ''' <summary>
    ''' Runs the same query as Open with a WHERE on ConsultationGUID, the same NOLOCK read and the
    ''' same preparation steps. A GUID that matches no row yields a reader whose first Read returns
    ''' False; nothing here raises ConsultationNotFoundException, so callers must test Read
    ''' themselves.
    ''' </summary>
    Public Function OpenByConsultationGUID(ByVal consultationGUID As System.Guid) As System.Data.IDataReader
        ' Instantiate the reader
        Me.init_reader()

        ' Create Connection
        ' Note: this method will get a connection from a pool.
        '       By this, it increases performance and scalability. 
        connDefault = dsDefault.GetReadWriteConnection()

        ' Create the sqlstring
        Dim sqlstring As String = " SELECT TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49],  TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19] FROM [Consultation] TM1 WITH (NOLOCK) WHERE TM1.[ConsultationGUID] = @ConsultationGUID ORDER BY TM1.[ConsultationGUID] "
        ' Create command object
        cmConsultationSelect6 = connDefault.GetCommand(sqlstring, False)
        ' Set the parameters
        If (cmConsultationSelect6.IDbCommand.Parameters.Count = 0) Then
            ' The parameter is added only when the command comes back with none, so a command that
            ' already carries one is not given a second copy.
            cmConsultationSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ConsultationGUID", DbType.Guid))
        End If
        ' SetParameterGuid writes by index, not by name, so this relies on @ConsultationGUID being
        ' the only parameter at position 0; any parameter added later must keep that position in
        ' step with the SQL.
        cmConsultationSelect6.SetParameterGuid(0, consultationGUID)

        ' execute the command
        ConsultationSelect6 = cmConsultationSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        ' The reader was opened with CommandBehavior.CloseConnection, so a caller that closes only
        ' the returned reader also closes the connection. The DataStore, though, is released only
        ' by Close or Dispose on this instance or by a later Open.
        Return ConsultationSelect6
    End Function

    ''' <summary>
    ''' Returns every consultation whose AppointmentGUID equals the argument, from zero to many
    ''' rows, ordered by ConsultationGUID rather than by when each was stored. It is prepared like
    ''' OpenByConsultationGUID, so the parameter guard and the position rule below are the same.
    ''' </summary>
    Public Function OpenByAppointmentGUID(ByVal appointmentGUID As System.Guid) As System.Data.IDataReader
        ' Instantiate the reader
        Me.init_reader()

        ' Create Connection
        ' Note: this method will get a connection from a pool.
        '       By this, it increases performance and scalability. 
        connDefault = dsDefault.GetReadWriteConnection()

        ' Create the sqlstring
        Dim sqlstring As String = " SELECT TM1.[CBool120], TM1.[CBool121], TM1.[CBool122], TM1.[CBool123], TM1.[CBool124], TM1.[CBool125], TM1.[CBool126], TM1.[CBool127], TM1.[CBool128], TM1.[CBool129], TM1.[CBool130], TM1.[CBool131], TM1.[CBool132], TM1.[CBool133], TM1.[CBool134], TM1.[CBool135], TM1.[CBool136], TM1.[CBool137], TM1.[CBool138], TM1.[CBool139], TM1.[CBool140], TM1.[CNumeric16], TM1.[CNumeric17], TM1.[CNumeric18], TM1.[CNumeric19], TM1.[CNumeric20], TM1.[CNumeric21], TM1.[CNumeric22], TM1.[CNumeric23], TM1.[CNumeric24], TM1.[CNumeric25], TM1.[CNumeric26], TM1.[CNumeric27], TM1.[CNumeric28], TM1.[CNumeric29], TM1.[CNumeric30], TM1.[CNumeric31], TM1.[CNumeric32], TM1.[CNumeric33], TM1.[CNumeric34], TM1.[CNumeric35], TM1.[CNumeric36], TM1.[CNumeric37], TM1.[CNumeric38], TM1.[CNumeric39], TM1.[CNumeric40], TM1.[CNumeric41], TM1.[CNumeric42], TM1.[CNumeric43], TM1.[CNumeric44], TM1.[CNumeric45], TM1.[CNumeric46], TM1.[CNumeric47], TM1.[CNumeric48], TM1.[CNumeric49], TM1.[CNumeric50], TM1.[CNumeric51], TM1.[CNumeric52], TM1.[CNumeric53], TM1.[CNumeric54], TM1.[CNumeric55], TM1.[CNumeric56], TM1.[CNumeric57], TM1.[CNumeric58], TM1.[CNumeric59], TM1.[CNumeric60], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[CNumeric67], TM1.[CNumeric68], TM1.[CNumeric69], TM1.[CNumeric70], TM1.[AppointmentGUID], TM1.[CBool20], TM1.[CBool21], TM1.[CBool22], TM1.[CBool23], TM1.[CBool24], TM1.[CBool25], TM1.[CBool26], TM1.[CBool27], TM1.[CBool28], TM1.[CBool29], TM1.[CBool30], TM1.[CBool31], TM1.[CBool32], TM1.[CBool33], TM1.[CBool34], TM1.[CBool35], TM1.[CBool36], TM1.[CBool37], TM1.[CBool38], TM1.[CBool39], TM1.[CBool40], TM1.[CBool41], TM1.[CBool42], TM1.[CBool43], TM1.[CBool44], TM1.[CBool45], TM1.[CBool46], TM1.[CBool47], TM1.[CBool48], TM1.[CBool49],  TM1.[CBool50], TM1.[CBool51], TM1.[CBool52], TM1.[CBool53], TM1.[CBool54], TM1.[CBool55], TM1.[CBool56], TM1.[CBool57], TM1.[CBool58], TM1.[CBool59], TM1.[CBool60], TM1.[CBool61], TM1.[CBool62], TM1.[CBool63], TM1.[CBool64], TM1.[CBool65], TM1.[CBool66], TM1.[CBool67], TM1.[CBool68], TM1.[CBool69], TM1.[CBool70], TM1.[CBool71], TM1.[CBool72], TM1.[CBool73], TM1.[CBool74], TM1.[CBool75], TM1.[CBool76], TM1.[CBool77], TM1.[CBool78], TM1.[CBool79], TM1.[CBool80], TM1.[CBool81], TM1.[CBool82], TM1.[CBool83], TM1.[CBool84], TM1.[CBool85], TM1.[CBool86], TM1.[CBool87], TM1.[CBool88], TM1.[CBool89], TM1.[CBool90], TM1.[CBool91], TM1.[CBool92], TM1.[CBool93], TM1.[CBool94], TM1.[CBool95], TM1.[CBool96], TM1.[CBool97], TM1.[CBool98], TM1.[CBool99], TM1.[CBool100], TM1.[CBool101], TM1.[CBool102], TM1.[CBool103], TM1.[CBool104], TM1.[CBool105], TM1.[CBool106], TM1.[CBool107], TM1.[CBool108], TM1.[CBool109], TM1.[CBool110], TM1.[CBool111], TM1.[CBool112], TM1.[CBool113], TM1.[CBool114], TM1.[CBool115], TM1.[CBool116], TM1.[CBool117], TM1.[CBool118], TM1.[CBool119], TM1.[ConsultationGUID], TM1.[CNumeric1], TM1.[CNumeric2], TM1.[CNumeric3], TM1.[CNumeric4], TM1.[CNumeric5], TM1.[CNumeric6], TM1.[CNumeric7], TM1.[CNumeric8], TM1.[CNumeric9], TM1.[CNumeric10], TM1.[CNumeric11], TM1.[CNumeric12], TM1.[CNumeric13], TM1.[CNumeric14], TM1.[CNumeric15], TM1.[CText1], TM1.[CText2], TM1.[CText3], TM1.[CText4], TM1.[CText5], TM1.[CText6], TM1.[CText7], TM1.[CText8], TM1.[CText9], TM1.[CText10], TM1.[CText11], TM1.[CText12], TM1.[CText13], TM1.[CText14], TM1.[CText15], TM1.[CText16], TM1.[CText17], TM1.[CText18], TM1.[CText19], TM1.[CText20], TM1.[CBool1], TM1.[CBool2], TM1.[CBool3], TM1.[CBool4], TM1.[CBool5], TM1.[CBool6], TM1.[CBool7], TM1.[CBool8], TM1.[CBool9], TM1.[CBool10], TM1.[CText21], TM1.[CText22], TM1.[CText23], TM1.[CText24], TM1.[CText25], TM1.[CText26], TM1.[CText27], TM1.[CText28], TM1.[CText29], TM1.[CText30], TM1.[CText31], TM1.[CText32], TM1.[CText33], TM1.[CText34], TM1.[CText35], TM1.[CText36], TM1.[CText37], TM1.[CText38], TM1.[CText39], TM1.[CText40], TM1.[CText41], TM1.[CText42], TM1.[CText43], TM1.[CText44], TM1.[CText45], TM1.[CText46], TM1.[CText47], TM1.[CText48], TM1.[CText49], TM1.[CText50], TM1.[CText51], TM1.[CText52], TM1.[CText53], TM1.[CText54], TM1.[CText55], TM1.[CText56], TM1.[CText57], TM1.[CText58], TM1.[CText59], TM1.[CText60], TM1.[CText61], TM1.[CText62], TM1.[CText63], TM1.[CText64], TM1.[CText65], TM1.[CBool11], TM1.[CBool12], TM1.[CBool13], TM1.[CBool14], TM1.[CBool15], TM1.[CBool16], TM1.[CBool17], TM1.[CBool18], TM1.[CBool19] FROM [Consultation] TM1 WITH (NOLOCK) WHERE TM1.[AppointmentGUID] = @AppointmentGUID ORDER BY TM1.[ConsultationGUID] "
        ' Create command object
        cmConsultationSelect6 = connDefault.GetCommand(sqlstring, False)
        ' Set the parameters
        If (cmConsultationSelect6.IDbCommand.Parameters.Count = 0) Then
            ' Same guard as in OpenByConsultationGUID, here for @AppointmentGUID, so a command
            ' that already holds a parameter is reused as it is.
            cmConsultationSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
        End If
        ' Written to position 0 by index, so @AppointmentGUID must stay the first and only
        ' parameter of this command.
        cmConsultationSelect6.SetParameterGuid(0, appointmentGUID)

        ' execute the command
        ConsultationSelect6 = cmConsultationSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        ' The instance keeps its own reference to the reader it returns, so Dispose and the next
        ' Open can close it even when the caller does not.
        Return ConsultationSelect6
    End Function

    ' IDisposable
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Dispose and Close may both be called, and the flag makes every call after the first do
        ' nothing. A reader, connection or DataStore field that no Open has set is skipped.
        If Not Me.m_Disposed Then
            ' The flag is set before anything is closed, so if closing the reader or the
            ' connection throws, a second Dispose will not try again; the exception still leaves
            ' Dispose once the Finally blocks have run.
            Me.m_Disposed = True
            ' The nested Try and Finally blocks keep the order reader, connection, DataStore and
            ' make each later step run even when an earlier one throws.
            Try
                ' Close the datareader.
                If ConsultationSelect6 IsNot Nothing Then ConsultationSelect6.Close()
            Finally
                Try
                    ' Close the connection. This will be returned to the pool
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    ' Cleanup disposes the DataStore but leaves dsDefault set, which is why the
                    ' IsNot Nothing test in init_reader is True on every Open after the first.
                    Me.Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only forwards to Dispose, so a second Close, or a Dispose after it, does nothing until
    ''' another Open resets the flag.
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub

    ' Cleanup code is in separate sub, called by IDisposable
    Protected Sub Cleanup()
        ' DataStore is disposed 
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ' Initialize the reader
    Private Sub Initialize()
        ' DataReader is not Disposed
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class

End Namespace
