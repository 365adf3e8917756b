' Defines a data contract that carries a batch size and the destination's sync knowledge between
' client and service. Both members are optional, so a message without either still deserializes
' and leaves it at its default (0 or Nothing). Members the other side sends that this class does
' not know are kept in ExtensionData, so they survive a round trip. Each setter raises
' PropertyChanged only when the stored value actually changes.
Option Strict On
Option Explicit On


Namespace SyncService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SyncBatchParameters", [Namespace]:="http://schemas.datacontract.org/2004/07/MPWebSyncContract"),  _
     System.SerializableAttribute()>  _
    Public Class SyncBatchParameters
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps extension data out of binary serialization; the data contract
        ''' serializer reaches it through ExtensionData instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BatchSizeField As UInteger
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DestinationKnowledgeField As Global.Microsoft.Synchronization.SyncKnowledge
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BatchSize() As UInteger
            Get
                Return Me.BatchSizeField
            End Get
            Set
                ' Compares by value, so setting 100 and then 100 again raises PropertyChanged only
                ' once.
                If (Me.BatchSizeField.Equals(value) <> true) Then
                    Me.BatchSizeField = value
                    Me.RaisePropertyChanged("BatchSize")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DestinationKnowledge() As Global.Microsoft.Synchronization.SyncKnowledge
            Get
                Return Me.DestinationKnowledgeField
            End Get
            Set
                ' Compares by reference, so a different SyncKnowledge instance with equal contents
                ' still raises the event, while reassigning the same instance does not.
                If (Object.ReferenceEquals(Me.DestinationKnowledgeField, value) <> true) Then
                    Me.DestinationKnowledgeField = value
                    Me.RaisePropertyChanged("DestinationKnowledge")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent has no effect when no handler is attached, so the setters need no null check.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
