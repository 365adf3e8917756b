' Declares the WCF client contract for a remote database sync service that carries Sync Framework
' types such as knowledge, change batches and scope descriptions. The first group of operations
' works within one session: initialize a scope, begin a session, exchange knowledge and change
' batches, move large batches as byte-array files, then end and clean up. The second group creates
' or fetches scope descriptions, returns appointment and notes counts, last-update dates and the
' server database version, and accepts the client time zone. All calls made on one proxy belong to
' one server session, and Cleanup closes it.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace SyncService
    
    ''' <summary>
    ''' SessionMode.Required means every call made through one channel belongs to the same server
    ''' session, and a binding without session support is rejected when the channel is built.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SyncService.ISqlSyncContract", SessionMode:=System.ServiceModel.SessionMode.Required)>  _
    Public Interface ISqlSyncContract
        
        ''' <summary>
        ''' These first operations use the IRelationalSyncContract action prefix and the later ones
        ''' use ISqlSyncContract; each action must match the service's exactly, so it does not
        ''' follow the interface name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/Initialize", ReplyAction:="http://tempuri.org/IRelationalSyncContract/InitializeResponse")>  _
        Sub Initialize(ByVal scopeName As String, ByVal hostName As String)
        
        ''' <summary>
        ''' The position tells the service which side, Local or Remote, it plays in this session.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/BeginSession", ReplyAction:="http://tempuri.org/IRelationalSyncContract/BeginSessionResponse")>  _
        Sub BeginSession(ByVal position As Microsoft.Synchronization.SyncProviderPosition)
        
        ''' <summary>
        ''' SyncBatchParameters is also listed as a known type on ApplyChanges, so it can be
        ''' deserialized wherever it appears in a message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/GetKnowledge", ReplyAction:="http://tempuri.org/IRelationalSyncContract/GetKnowledgeResponse")>  _
        Function GetKnowledge() As SyncBatchParameters
        
        ''' <summary>
        ''' The destination knowledge lets the service leave out changes the destination already
        ''' has, and the UInteger batch size cannot be negative.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/GetChanges", ReplyAction:="http://tempuri.org/IRelationalSyncContract/GetChangesResponse")>  _
        Function GetChanges(ByVal batchSize As UInteger, ByVal destinationKnowledge As Microsoft.Synchronization.SyncKnowledge) As GetChangesParameters
        
        ''' <summary>
        ''' changeData is typed Object, so the data contract serializer can only handle the concrete
        ''' types listed here as ServiceKnownType. A payload holding a type that is not on this list
        ''' fails at run time, and that includes array forms such as DbSyncColumnDescription(). The
        ''' returned SyncSessionStatistics reports how the batch was applied.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/ApplyChanges", ReplyAction:="http://tempuri.org/IRelationalSyncContract/ApplyChangesResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ForgottenKnowledge)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.SyncSchema)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeProgress)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncContext)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncSessionStatistics)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ConflictResolutionPolicy)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncProviderPosition)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncKnowledge)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(SyncBatchParameters)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(GetChangesParameters)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.SyncIdFormatGroup)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.ChangeBatch)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(WebSyncFaultException)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(String())),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Exception)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Data.Rule)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint))>  _
        Function ApplyChanges(ByVal resolutionPolicy As Microsoft.Synchronization.ConflictResolutionPolicy, ByVal sourceChanges As Microsoft.Synchronization.ChangeBatch, ByVal changeData As Object) As Microsoft.Synchronization.SyncSessionStatistics
        
        ''' <summary>
        ''' Takes a batch file id and the remote peer id and returns whether the service already
        ''' holds that file, so a caller can avoid sending the same bytes twice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/HasUploadedBatchFile", ReplyAction:="http://tempuri.org/IRelationalSyncContract/HasUploadedBatchFileResponse")>  _
        Function HasUploadedBatchFile(ByVal batchFileid As String, ByVal remotePeerId As String) As Boolean
        
        ''' <summary>
        ''' The whole batch file travels as one byte array in a single message, so its size is
        ''' bounded by the binding's message and array limits.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/UploadBatchFile", ReplyAction:="http://tempuri.org/IRelationalSyncContract/UploadBatchFileResponse")>  _
        Sub UploadBatchFile(ByVal batchFileid As String, ByVal batchFile() As Byte, ByVal remotePeerId As String)
        
        ''' <summary>
        ''' Returns the bytes of the batch file with the given id; the same message-size limits
        ''' apply as for UploadBatchFile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/DownloadBatchFile", ReplyAction:="http://tempuri.org/IRelationalSyncContract/DownloadBatchFileResponse")>  _
        Function DownloadBatchFile(ByVal batchFileId As String) As Byte()
        
        ''' <summary>
        ''' Unlike Cleanup, this is not marked terminating, so the WCF session and channel remain
        ''' usable after it returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IRelationalSyncContract/EndSession", ReplyAction:="http://tempuri.org/IRelationalSyncContract/EndSessionResponse")>  _
        Sub EndSession()
        
        ''' <summary>
        ''' IsTerminating makes this the last call of the session: after it returns, any further
        ''' call on the same channel fails, so another sync needs a new channel.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(IsTerminating:=true, Action:="http://tempuri.org/IRelationalSyncContract/Cleanup", ReplyAction:="http://tempuri.org/IRelationalSyncContract/CleanupResponse")>  _
        Sub Cleanup()
        
        ''' <summary>
        ''' The fault contract lets the service report failures as a typed FaultException(Of
        ''' WebSyncFaultException) instead of a general fault, and the fault action and namespace
        ''' must match the service's. The Action string is split with &amp; only to keep the line
        ''' short; the pieces form one constant.
        ''' </summary>
        <System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/CreateScopeDescriptionWebSyncFaultExceptionFa"& _ 
            "ult", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract"),  _
         System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/CreateScopeDescription", ReplyAction:="http://tempuri.org/ISqlSyncContract/CreateScopeDescriptionResponse")>  _
        Sub CreateScopeDescription(ByVal scopeDescription As Microsoft.Synchronization.Data.DbSyncScopeDescription)
        
        ''' <summary>
        ''' Returns the scope description the service holds for the given scope name, with failures
        ''' arriving as the same WebSyncFaultException fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/GetScopeDescription", ReplyAction:="http://tempuri.org/ISqlSyncContract/GetScopeDescriptionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/GetScopeDescriptionWebSyncFaultExceptionFaul"& _ 
            "t", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function GetScopeDescription(ByVal scope As String) As Microsoft.Synchronization.Data.DbSyncScopeDescription
        
        ''' <summary>
        ''' Takes no arguments and returns a Boolean, and like the operations below it reports
        ''' failures through the WebSyncFaultException fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/NeedsScope", ReplyAction:="http://tempuri.org/ISqlSyncContract/NeedsScopeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/NeedsScopeWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function NeedsScope() As Boolean
        
        ''' <summary>
        ''' The Date comes through the data contract serializer, which keeps the DateTime Kind, so a
        ''' caller comparing it with local times must allow for that Kind.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/LastAppointmentUpdate", ReplyAction:="http://tempuri.org/ISqlSyncContract/LastAppointmentUpdateResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/LastAppointmentUpdateWebSyncFaultExceptionFau"& _ 
            "lt", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function LastAppointmentUpdate() As Date
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/LastNotesUpdate", ReplyAction:="http://tempuri.org/ISqlSyncContract/LastNotesUpdateResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/LastNotesUpdateWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function LastNotesUpdate() As Date
        
        ''' <summary>
        ''' AppointmentCount and NotesCount return Integer totals from the service and take no
        ''' filter arguments.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/AppointmentCount", ReplyAction:="http://tempuri.org/ISqlSyncContract/AppointmentCountResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/AppointmentCountWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function AppointmentCount() As Integer
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/NotesCount", ReplyAction:="http://tempuri.org/ISqlSyncContract/NotesCountResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/NotesCountWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function NotesCount() As Integer
        
        ''' <summary>
        ''' The time zone travels as a plain String, so its format is whatever the service parses
        ''' and both sides must agree on it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/SetClientTimeZone", ReplyAction:="http://tempuri.org/ISqlSyncContract/SetClientTimeZoneResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/SetClientTimeZoneWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Sub SetClientTimeZone(ByVal tzi As String)
        
        ''' <summary>
        ''' Returns the server database version as an Integer, which a caller can compare with a
        ''' local version number.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/ISqlSyncContract/NetworkDBVersion", ReplyAction:="http://tempuri.org/ISqlSyncContract/NetworkDBVersionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(WebSyncFaultException), Action:="http://tempuri.org/ISqlSyncContract/NetworkDBVersionWebSyncFaultExceptionFault", Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
        Function NetworkDBVersion() As Integer
    End Interface
    
End Namespace
