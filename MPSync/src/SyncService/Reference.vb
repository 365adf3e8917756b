' Defines the client side of a WCF sync service: a proxy class whose every operation passes its
' arguments over a channel and returns the service's reply, plus two data contracts that replies
' deserialize into. GetChanges returns a GetChangesParameters object that pairs a ChangeBatch with
' an untyped DataRetriever payload. WebSyncFaultException carries a message and an inner exception
' as plain serialized data. Both contracts raise PropertyChanged on each setter that receives a
' new instance and keep unknown members in ExtensionData. The proxy keeps no state of its own
' beyond the channel that ClientBase holds, and it checks no call order itself.
Option Strict On
Option Explicit On


Namespace SyncService
    
    ''' <summary>
    ''' DataContractSerializer only deserializes runtime types listed here when a member is typed as
    ''' Object or as a base type, such as DataRetriever. A type the service sends that is missing
    ''' from this list makes deserialization fail.
    ''' </summary>
    <System.Serializable(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(String())),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncColumnDescription())),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableDescription())),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeDescription)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.SyncSchema)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncTableProgress())),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncScopeProgress)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncContext)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.SyncSessionStatistics)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.ConflictResolutionPolicy)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.SyncProviderPosition)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.SyncKnowledge)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.ForgottenKnowledge)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.SyncIdFormatGroup)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.ChangeBatch)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(System.Data.Rule)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(WebSyncFaultException)),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="GetChangesParameters", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(System.Exception)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Microsoft.Synchronization.Data.DbSyncForeignKeyConstraint())),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SyncBatchParameters))>  _
    Public Class GetChangesParameters
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This field is left out of binary serialization, which the Serializable attribute
        ''' enables, so extension data only round-trips through DataContractSerializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary payload that lacks this field still deserialize; the field
        ''' is then left as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangeBatchField As Microsoft.Synchronization.ChangeBatch
        
        ''' <summary>
        ''' The field is typed Object, so its concrete type must appear in the KnownType list above.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataRetrieverField As Object
        
        ''' <summary>
        ''' This holds members the service sent that this contract does not declare, so they are
        ''' written back on a resend instead of being dropped.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Stays Nothing until a deserialization or a caller assigns it, and it is returned
                ' as stored.
                Return Me.extensionDataField
            End Get
            Set
                ' DataContractSerializer calls this setter while reading a reply, so it must stay
                ' a plain assignment with no notification.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Name or Order given, the element name is the property name and members are
        ''' written in alphabetical order, so ChangeBatch comes before DataRetriever; renaming the
        ''' property changes the wire contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ChangeBatch() As Microsoft.Synchronization.ChangeBatch
            Get
                ' Returns Nothing when the reply carried no ChangeBatch element.
                Return Me.ChangeBatchField
            End Get
            Set
                ' PropertyChanged is raised only when a different instance is assigned. Assigning
                ' the same instance again raises nothing.
                If (Object.ReferenceEquals(Me.ChangeBatchField, value) <> true) Then
                    ' The field is stored before the event is raised, so handlers that read
                    ' ChangeBatch see the new value.
                    Me.ChangeBatchField = value
                    ' The string must match the property name exactly, or listeners bound by name
                    ' will not refresh.
                    Me.RaisePropertyChanged("ChangeBatch")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Because the member is declared as Object, the writer tags the element with its concrete
        ''' type, and the reader resolves that tag against the class's known types.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DataRetriever() As Object
            Get
                ' Callers receive Object and must test or cast it to the concrete type they
                ' expect.
                Return Me.DataRetrieverField
            End Get
            Set
                ' Uses the same rule as ChangeBatch: setting the same instance again raises no
                ' event, but setting Nothing over a value does raise one.
                If (Object.ReferenceEquals(Me.DataRetrieverField, value) <> true) Then
                    Me.DataRetrieverField = value
                    Me.RaisePropertyChanged("DataRetriever")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously on whichever thread sets the property.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Being Protected, this lets a subclass raise the event for properties of its own.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The handler is copied to a local first so that a handler removed on another thread
            ' between the test and the call cannot cause a null reference. PropertyChangedEvent is
            ' the hidden field Visual Basic creates to back the event.
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' When no handler is attached, the backing field is Nothing and the call does nothing.
            If (Not (propertyChangedHandler) Is Nothing) Then
                ' Each call allocates new event arguments, and the sender is always this instance.
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' This is a plain data contract, not an Exception subclass, so it cannot be thrown. It only
    ''' carries fault details as data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="WebSyncFaultException", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract")>  _
    <System.Serializable()>  _
    Public Class WebSyncFaultException
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' As in GetChangesParameters, extension data is kept only by DataContractSerializer and
        ''' not by binary serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Exception is marked Serializable, so the serializer can carry it, but a derived
        ''' exception type in this member must be resolvable as a known type on read.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private InnerExceptionField As System.Exception
        
        ''' <summary>
        ''' Stays Nothing when the fault payload omits a message.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageField As String
        
        ''' <summary>
        ''' Keeps fault members this contract does not declare, so a received fault can be passed on
        ''' with them intact.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The element name is InnerException, taken from the property name; it precedes Message in
        ''' the default alphabetical order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property InnerException() As System.Exception
            Get
                Return Me.InnerExceptionField
            End Get
            Set
                ' Reference comparison: assigning the same exception object again raises nothing.
                If (Object.ReferenceEquals(Me.InnerExceptionField, value) <> true) Then
                    Me.InnerExceptionField = value
                    Me.RaisePropertyChanged("InnerException")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A missing element leaves Message as Nothing, not an empty string.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Message() As String
            Get
                Return Me.MessageField
            End Get
            Set
                ' For strings this compares references, so equal text held in a different String
                ' instance still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.MessageField, value) <> true) Then
                    ' The field is updated before the event, so handlers read the new text.
                    Me.MessageField = value
                    Me.RaisePropertyChanged("Message")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept separate from the event of GetChangesParameters; each instance has its own handler
        ''' list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same copy-to-local pattern as in GetChangesParameters, so a handler removed
            ' concurrently cannot cause a null reference between the test and the call.
            Dim propertyChangedHandler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChangedHandler) Is Nothing) Then
                propertyChangedHandler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Every operation forwards straight to the WCF channel. Once the channel has faulted after a
    ''' communication error, it cannot be reused, and a new client instance is needed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SqlSyncContractClient
        Inherits System.ServiceModel.ClientBase(Of Global.MPSync.SyncService.ISqlSyncContract)
        Implements Global.MPSync.SyncService.ISqlSyncContract
        
        ''' <summary>
        ''' Reads the endpoint for ISqlSyncContract from the application configuration, and throws
        ''' if it finds none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' endpointConfigurationName must name a client endpoint in the application configuration
        ''' file, or construction throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The string replaces the configured address while keeping the configured binding and
        ''' behaviors; a malformed URI throws at construction.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but takes a prepared EndpointAddress, which can also carry
        ''' identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file: the binding and the address are both supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Sub Initialize(ByVal scopeName As String, ByVal hostName As String) Implements Global.MPSync.SyncService.ISqlSyncContract.Initialize
            ' The first call through Channel opens the client if Open was not called first, so
            ' this call may also pay the cost of opening it.
            MyBase.Channel.Initialize(scopeName, hostName)
        End Sub
        
        Public Sub BeginSession(ByVal position As Microsoft.Synchronization.SyncProviderPosition) Implements Global.MPSync.SyncService.ISqlSyncContract.BeginSession
            ' SyncProviderPosition crosses the wire as a data contract value; it is among the
            ' types listed as known for the GetChangesParameters contract.
            MyBase.Channel.BeginSession(position)
        End Sub
        
        Public Function GetKnowledge() As Global.MPSync.SyncService.SyncBatchParameters Implements Global.MPSync.SyncService.ISqlSyncContract.GetKnowledge
            ' A fault returned by the service surfaces here as an exception on the caller's
            ' thread; once the channel has faulted, this client cannot be used again.
            Return MyBase.Channel.GetKnowledge
        End Function
        
        ''' <summary>
        ''' batchSize is unsigned, so a negative value cannot be passed.
        ''' </summary>
        Public Function GetChanges(ByVal batchSize As UInteger, ByVal destinationKnowledge As Microsoft.Synchronization.SyncKnowledge) As Global.MPSync.SyncService.GetChangesParameters Implements Global.MPSync.SyncService.ISqlSyncContract.GetChanges
            ' The reply's DataRetriever arrives as Object and must be cast by the caller before
            ' use.
            Return MyBase.Channel.GetChanges(batchSize, destinationKnowledge)
        End Function
        
        Public Function ApplyChanges(ByVal resolutionPolicy As Microsoft.Synchronization.ConflictResolutionPolicy, ByVal sourceChanges As Microsoft.Synchronization.ChangeBatch, ByVal changeData As Object) As Microsoft.Synchronization.SyncSessionStatistics Implements Global.MPSync.SyncService.ISqlSyncContract.ApplyChanges
            ' changeData is sent as Object, so its runtime type must be serializable and known to
            ' both sides, or the call fails before reaching the service.
            Return MyBase.Channel.ApplyChanges(resolutionPolicy, sourceChanges, changeData)
        End Function
        
        Public Function HasUploadedBatchFile(ByVal batchFileid As String, ByVal remotePeerId As String) As Boolean Implements Global.MPSync.SyncService.ISqlSyncContract.HasUploadedBatchFile
            ' Both ids are passed through unchanged; the proxy caches nothing, so each check is a
            ' full round trip.
            Return MyBase.Channel.HasUploadedBatchFile(batchFileid, remotePeerId)
        End Function
        
        ''' <summary>
        ''' The whole batch file travels in a single message, so its size is bounded by the
        ''' binding's message size quota.
        ''' </summary>
        Public Sub UploadBatchFile(ByVal batchFileid As String, ByVal batchFile() As Byte, ByVal remotePeerId As String) Implements Global.MPSync.SyncService.ISqlSyncContract.UploadBatchFile
            ' The whole array is held in memory and buffered into one message, so large files
            ' raise memory use on both ends.
            MyBase.Channel.UploadBatchFile(batchFileid, batchFile, remotePeerId)
        End Sub
        
        Public Function DownloadBatchFile(ByVal batchFileId As String) As Byte() Implements Global.MPSync.SyncService.ISqlSyncContract.DownloadBatchFile
            ' The returned array holds the whole file at once; a file larger than the client
            ' binding's receive quota makes this call throw.
            Return MyBase.Channel.DownloadBatchFile(batchFileId)
        End Function
        
        Public Sub EndSession() Implements Global.MPSync.SyncService.ISqlSyncContract.EndSession
            ' Passes no arguments; any session state it ends lives on the service, not in this
            ' proxy.
            MyBase.Channel.EndSession
        End Sub
        
        Public Sub Cleanup() Implements Global.MPSync.SyncService.ISqlSyncContract.Cleanup
            ' Like every operation here, it is a blocking call, and it can time out according to
            ' the binding's send timeout.
            MyBase.Channel.Cleanup
        End Sub
        
        Public Sub CreateScopeDescription(ByVal scopeDescription As Microsoft.Synchronization.Data.DbSyncScopeDescription) Implements Global.MPSync.SyncService.ISqlSyncContract.CreateScopeDescription
            ' The scope description is serialized whole, including its table and column
            ' descriptions, which are listed as known types on GetChangesParameters.
            MyBase.Channel.CreateScopeDescription(scopeDescription)
        End Sub
        
        Public Function GetScopeDescription(ByVal scope As String) As Microsoft.Synchronization.Data.DbSyncScopeDescription Implements Global.MPSync.SyncService.ISqlSyncContract.GetScopeDescription
            ' The scope name is sent as given, with no validation or trimming by the proxy.
            Return MyBase.Channel.GetScopeDescription(scope)
        End Function
        
        Public Function NeedsScope() As Boolean Implements Global.MPSync.SyncService.ISqlSyncContract.NeedsScope
            ' The Boolean comes straight from the reply; the proxy does not remember it, so
            ' repeated calls ask the service again.
            Return MyBase.Channel.NeedsScope
        End Function
        
        Public Function LastAppointmentUpdate() As Date Implements Global.MPSync.SyncService.ISqlSyncContract.LastAppointmentUpdate
            ' A Date crosses the wire with its Kind, and values written as Local arrive converted
            ' to the client's local time.
            Return MyBase.Channel.LastAppointmentUpdate
        End Function
        
        Public Function LastNotesUpdate() As Date Implements Global.MPSync.SyncService.ISqlSyncContract.LastNotesUpdate
            ' Follows the same Date handling as LastAppointmentUpdate, so check Kind before
            ' comparing it with local times.
            Return MyBase.Channel.LastNotesUpdate
        End Function
        
        Public Function AppointmentCount() As Integer Implements Global.MPSync.SyncService.ISqlSyncContract.AppointmentCount
            ' Each count call is a separate round trip; a count and a later data fetch can
            ' disagree if the service changes in between.
            Return MyBase.Channel.AppointmentCount
        End Function
        
        Public Function NotesCount() As Integer Implements Global.MPSync.SyncService.ISqlSyncContract.NotesCount
            ' Returns an Integer counted on the service; the proxy does not compute it.
            Return MyBase.Channel.NotesCount
        End Function
        
        Public Sub SetClientTimeZone(ByVal tzi As String) Implements Global.MPSync.SyncService.ISqlSyncContract.SetClientTimeZone
            ' The time zone text is passed as given; the proxy neither parses nor checks its
            ' format.
            MyBase.Channel.SetClientTimeZone(tzi)
        End Sub
        
        Public Function NetworkDBVersion() As Integer Implements Global.MPSync.SyncService.ISqlSyncContract.NetworkDBVersion
            ' The version number comes straight from the service; any comparison with a local
            ' version is left to the caller.
            Return MyBase.Channel.NetworkDBVersion
        End Function
    End Class
End Namespace
