' Stand-in for LumiSoft.Net's MIME parser (LumiSoft.Net.Mime): parsing, headers, attachments and
' saving are handed on to MimeKit.
Imports System.IO
Imports MimeKit

Namespace LumiSoft.Net.Mime

    ''' <summary>A parsed e-mail message.</summary>
    Public Class Mime
        Private ReadOnly _message As MimeMessage

        Private Sub New(message As MimeMessage)
            _message = message
        End Sub

        Public Shared Function Parse(stream As Stream) As Mime
            Return New Mime(MimeMessage.Load(stream))
        End Function

        Public ReadOnly Property MainEntity As MainEntity
            Get
                Return New MainEntity(_message)
            End Get
        End Property

        ''' <summary>The message's attachments, in the order they appear.</summary>
        Public Function Attachments() As MimeEntity()
            Return _message.Attachments.Select(Function(a) New MimeEntity(a.Headers, a.ContentDisposition)).ToArray()
        End Function

        ''' <summary>Writes the whole message to a file (.eml).</summary>
        Public Sub ToFile(fileName As String)
            _message.WriteTo(fileName)
        End Sub
    End Class

    ''' <summary>One part of a message, read from its headers.</summary>
    Public Class MimeEntity
        Private ReadOnly _headers As HeaderList
        Private ReadOnly _disposition As ContentDisposition

        Friend Sub New(headers As HeaderList, disposition As ContentDisposition)
            _headers = headers
            _disposition = disposition
        End Sub

        Public ReadOnly Property Subject As String
            Get
                Return _headers(HeaderId.Subject)
            End Get
        End Property

        Public ReadOnly Property From As AddressList
            Get
                Dim list As InternetAddressList = Nothing
                InternetAddressList.TryParse(If(_headers(HeaderId.From), ""), list)
                Return New AddressList(If(list, New InternetAddressList()))
            End Get
        End Property

        ''' <summary>The Date header in local time; Date.MinValue when it is missing or unreadable.</summary>
        Public ReadOnly Property [Date] As Date
            Get
                Dim value As DateTimeOffset
                If Utils.DateUtils.TryParse(If(_headers(HeaderId.Date), ""), value) Then Return value.LocalDateTime
                Return Date.MinValue
            End Get
        End Property

        Public ReadOnly Property ContentDisposition_FileName As String
            Get
                Return _disposition?.FileName
            End Get
        End Property
    End Class

    ''' <summary>The message's top-level entity.</summary>
    Public Class MainEntity
        Inherits MimeEntity

        Friend Sub New(message As MimeMessage)
            MyBase.New(message.Headers, message.Body?.ContentDisposition)
        End Sub
    End Class

    ''' <summary>The addresses of one address header (From).</summary>
    Public Class AddressList
        Private ReadOnly _list As InternetAddressList

        Friend Sub New(list As InternetAddressList)
            _list = list
        End Sub

        Public Function ToAddressListString() As String
            Return _list.ToString()
        End Function
    End Class

    ''' <summary>A list of mailbox addresses (the program only declares a field of this type).</summary>
    Public Class MailboxAddressCollection
    End Class

End Namespace
