' Carries an error message and an inner exception as data contract members. It inherits only
' Object, so it is passed around as data and cannot itself be thrown.
Imports System.Runtime.Serialization
Imports System
Imports Microsoft.Synchronization
Imports System.Runtime.CompilerServices
<DataContract()> _
Public Class WebSyncFaultException
    Public Sub New(message As String, innerException As Exception)
        Me.Message = message
        Me.InnerException = innerException
    End Sub

    ''' <summary>
    ''' The constructor is private, so outside code must supply both a message and an inner
    ''' exception.
    ''' </summary>
    Private Sub New()
    End Sub

    Private _Message As String
    <DataMember()> _
    Public Property Message() As String
        Get
            Return _Message
        End Get
        Set(value As String)
            _Message = value
        End Set
    End Property

    Private _InnerException As Exception
    <DataMember()> _
    Public Property InnerException() As Exception
        Get
            Return _InnerException
        End Get
        Set(value As Exception)
            _InnerException = value
        End Set
    End Property
End Class
