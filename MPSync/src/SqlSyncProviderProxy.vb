' Wraps a remote sync service for the client. CreateProxy builds a WCF channel from the endpoint
' and credentials in settings, and each other public method forwards one call through dbProxy. In
' this class dbProxy is assigned only in CreateProxy, so the forwarding methods need it to have
' run first. The time zone string given to the constructor is kept and passed to the service by
' SetClientTimeZone and LastNotesUpdate.
Imports System
Imports Microsoft.Synchronization
Imports Microsoft.Synchronization.Data
Imports System.ServiceModel
Imports System.ServiceModel.Channels

Imports Microsoft.Synchronization.Files
Imports System.Security.Cryptography
Imports vellaLix.MPPresenter

Public Class SqlSyncProviderProxy
    Inherits RelationalProviderProxy

    ''' <summary>
    ''' Scope name, connection string and settings go to the base class; only the time zone string
    ''' is kept here, unchanged.
    ''' </summary>
    Sub New(scopeName As String, connectionString As String, tZ As String, settings As QuadaLia)
        MyBase.New(scopeName, connectionString, settings)
        Me.tZClient = tZ
    End Sub

    Public dbProxy As SyncService.ISqlSyncContract
    Private ReadOnly scope As String
    Private ReadOnly tZClient As String
    Protected Overrides Sub CreateProxy()
        Dim wsHttpBinding As New WSHttpBinding()
        wsHttpBinding.ReaderQuotas.MaxArrayLength = Integer.MaxValue

        ' Message and buffer pool limits are raised to Int32.MaxValue (2147483647), far above the
        ' WCF defaults, so large sync payloads fit in one message.
        wsHttpBinding.MaxReceivedMessageSize = 2147483647
        wsHttpBinding.MaxBufferPoolSize = 2147483647
        wsHttpBinding.ReaderQuotas.MaxArrayLength = Int32.MaxValue
        wsHttpBinding.ReaderQuotas.MaxStringContentLength = Int32.MaxValue

        ' Sending and receiving each time out after ten minutes.
        wsHttpBinding.SendTimeout = New TimeSpan(0, 10, 0)
        wsHttpBinding.ReceiveTimeout = New TimeSpan(0, 10, 0)

 
        Dim factory As New ChannelFactory(Of SyncService.ISqlSyncContract)(wsHttpBinding, New EndpointAddress(settings.WebServiceEndPoint))

        ' Windows credentials pair a fixed domain with the user name and password from settings.
        factory.Credentials.Windows.ClientCredential.Domain = "VELLALIXLIVE"
        factory.Credentials.Windows.ClientCredential.UserName = settings.SyncU
        factory.Credentials.Windows.ClientCredential.Password = settings.SyncP
 
        ' The channel goes into the base class's proxy field and is also kept typed as dbProxy for
        ' the forwarding methods.
        proxy = factory.CreateChannel()
        Me.dbProxy = DirectCast(proxy, SyncService.ISqlSyncContract)

    End Sub

    Public Sub CreateScopeDescription(scopeDescription As DbSyncScopeDescription)
        dbProxy.CreateScopeDescription(scopeDescription)
    End Sub

    Public Sub SetClientTimeZone()
        dbProxy.SetClientTimeZone(Me.tZClient)
    End Sub

    Public Function GetScopeDescription(scope As String) As DbSyncScopeDescription
        Return dbProxy.GetScopeDescription(scope)
    End Function

    Public Function NeedsScope() As Boolean
        Return dbProxy.NeedsScope()
    End Function

    Public Function LastAppointmentUpdate() As DateTime
        Return dbProxy.LastAppointmentUpdate()
    End Function

    Public Function LastNotesUpdate() As DateTime
        ' Each call here sends the client time zone before the query, whether or not
        ' SetClientTimeZone ran earlier.
        dbProxy.SetClientTimeZone(Me.tZClient)
        Return dbProxy.LastNotesUpdate()
    End Function

    Public Function AppointmentCount() As Integer
        Return dbProxy.AppointmentCount()
    End Function

    Public Function NotesCount() As Integer
        Return dbProxy.NotesCount()
    End Function
    Public Function NetworkDBVersion() As Integer
        Return dbProxy.NetworkDBVersion()
    End Function
End Class
