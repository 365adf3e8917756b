''' <summary>
''' Fills the view's client list once at construction, including or excluding inactive clients
''' according to the MPLicense.Config setting. SaveDocument passes the view's chosen client, file
''' and description to the save routine as a letter contact and returns that routine's string
''' result.
''' </summary>
Public Class ClientDocumentAddPresenter
    Private _clientDocSave As New ClientDocumentSave
    Private _view As IClientDocumentAdd

    Public Sub New(ByVal view As IClientDocumentAdd)
        _view = view
        Init()
    End Sub

    Private Sub Init()
        _view.ClientList = Data.Client.GetClientList(ApplicationEnums.vellaLixModules.DocumentAdd,
                                                , MPLicense.Config.IncludeInactiveClientsInClientList, False)
    End Sub

    Public Function SaveDocument() As String
        Return _clientDocSave.SaveDocumentProcess(_view.Document.ClientGUID, _view.Document.DocumentLocation, _
                                           _view.Document.DocumentDescription, ApplicationEnums.ContactType.Letter)
    End Function
End Class
