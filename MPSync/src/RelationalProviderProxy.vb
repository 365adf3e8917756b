Imports System.ServiceModel
Imports Microsoft.Synchronization
Imports vellaLix.MPPresenter

''' <summary>
''' The remote side of a web (WEB transport) sync: a provider that reaches the sync service through
''' the WCF channel its derived class creates in CreateProxy, with the settings it was given.
''' </summary>
Public MustInherit Class RelationalProviderProxy
    Inherits KnowledgeSyncProvider

    Protected proxy As Object
    Protected ReadOnly scopeName As String
    Protected ReadOnly connectionString As String
    Protected ReadOnly settings As QuadaLia

    Protected Sub New(ByVal scopeName As String, ByVal connectionString As String, ByVal settings As QuadaLia)
        Me.scopeName = scopeName
        Me.connectionString = connectionString
        Me.settings = settings
        CreateProxy()
    End Sub

    Protected MustOverride Sub CreateProxy()

    ''' <summary>
    ''' Closes the channel; one that never opened or has faulted is aborted instead.
    ''' </summary>
    Public Sub CloseProxy()
        Dim channel As ICommunicationObject = TryCast(proxy, ICommunicationObject)
        If channel Is Nothing Then Return
        If channel.State = CommunicationState.Opened Then
            channel.Close()
        Else
            channel.Abort()
        End If
    End Sub
End Class
