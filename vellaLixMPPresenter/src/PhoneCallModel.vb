' Three plain data holders carried between views and presenters: Document, Email and PhoneCall.
' Each keeps private fields behind get/set properties with no checks or defaults of its own. An
' unset Guid property reads as Guid.Empty, and an unset String property reads as Nothing. The
' presenters read these objects through their views. ClientEmailAddPresenter takes
' Email.ClientGUID, and ClientPhoneCallPresenter copies PhoneCall's ClientGUID, CallNotes and
' TimeElapsed into a new Contacts row.
Imports System

#Region " Document Class "

''' <summary>
''' Plain holder for a dropped document's client, location, description and notes.
''' </summary>
Public Class Document

    Private _clientName As String
    ''' <summary>
    ''' Guid is a value type, so a client that was never chosen reads as Guid.Empty, not Nothing.
    ''' </summary>
    Private _clientGUID As Guid
    Private _documentLocation As String
    Private _documentDescription As String
    Private _callNotes As String

#Region " Public Properties "

    Public Property ClientName() As String
        Get
            Return _clientName
        End Get
        Set(ByVal value As String)
            _clientName = value
        End Set
    End Property

    Public Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property

    Public Property DocumentLocation() As String
        Get
            Return _documentLocation
        End Get
        Set(ByVal value As String)
            _documentLocation = value
        End Set
    End Property

    Public Property DocumentDescription() As String
        Get
            Return _documentDescription
        End Get
        Set(ByVal value As String)
            _documentDescription = value
        End Set
    End Property

    Public Property CallNotes() As String
        Get
            Return _callNotes
        End Get
        Set(ByVal value As String)
            _callNotes = value
        End Set
    End Property

#End Region ' Public Properties

End Class

#End Region ' Document Class

#Region " Email Class "

''' <summary>
''' Plain holder for a dropped e-mail. EmailFileLocation is backed by _documentLocation.
''' </summary>
Public Class Email

    Private _clientName As String
    Private _clientGUID As Guid
    ''' <summary>
    ''' The field keeps the Document name, but only EmailFileLocation reads and writes it here, so a
    ''' rename must change both accessors.
    ''' </summary>
    Private _documentLocation As String
    Private _documentDescription As String
    Private _callNotes As String

    Public Property ClientName() As String
        Get
            Return _clientName
        End Get
        Set(ByVal value As String)
            _clientName = value
        End Set
    End Property

    ''' <summary>
    ''' Both SaveEmail overloads in ClientEmailAddPresenter pass this to ClientEmailSave, which uses
    ''' it as the storage subfolder name and as the record's client. Set it before any save.
    ''' </summary>
    Public Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property

    Public Property EmailFileLocation() As String
        Get
            Return _documentLocation
        End Get
        Set(ByVal value As String)
            _documentLocation = value
        End Set
    End Property

    Public Property DocumentDescription() As String
        Get
            Return _documentDescription
        End Get
        Set(ByVal value As String)
            _documentDescription = value
        End Set
    End Property

    Public Property CallNotes() As String
        Get
            Return _callNotes
        End Get
        Set(ByVal value As String)
            _callNotes = value
        End Set
    End Property

End Class

#End Region ' Email Class

#Region " PhoneCall Class "

''' <summary>
''' Plain holder for a phone call. ClientGUID picks the client for a new record, and PhoneCallGUID
''' finds the existing record when notes are edited.
''' </summary>
Public Class PhoneCall

    Private _clientName As String
    ''' <summary>
    ''' Held as whole seconds. SaveCall keeps only the Hours, Minutes and Seconds parts of the
    ''' TimeSpan, so whole days drop out. For example, 90000 seconds is 25 hours and is stored as
    ''' "1:0:0".
    ''' </summary>
    Private _timeElapsed As Long
    Private _clientGUID As Guid
    Private _phoneCallGUID As Guid
    ''' <summary>
    ''' SaveCall writes the default text "Phone Call" only when this is Nothing, so leave it unset
    ''' rather than empty when there are no notes.
    ''' </summary>
    Private _callNotes As String

    Public Property ClientName() As String
        Get
            Return _clientName
        End Get
        Set(ByVal value As String)
            _clientName = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds, converted with TimeSpan.FromSeconds when the call is saved.
    ''' </summary>
    Public Property TimeElapsed() As Long
        Get
            Return _timeElapsed
        End Get
        Set(ByVal value As Long)
            _timeElapsed = value
        End Set
    End Property

    ''' <summary>
    ''' SaveCall copies this onto the new Contacts row, so it decides which client the call is filed
    ''' under.
    ''' </summary>
    Public Property ClientGUID() As Guid
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property

    ''' <summary>
    ''' ClientPhoneCallEditPresenter loads the contact row by this value.
    ''' </summary>
    Public Property PhoneCallGUID() As Guid
        Get
            Return _phoneCallGUID
        End Get
        Set(ByVal value As Guid)
            _phoneCallGUID = value
        End Set
    End Property

    Public Property CallNotes() As String
        Get
            Return _callNotes
        End Get
        Set(ByVal value As String)
            _callNotes = value
        End Set
    End Property

End Class
#End Region ' PhoneCall Class
