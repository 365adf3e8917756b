' Opens client contact forms centred on screen, choosing a parameterless constructor when the
' client GUID is empty and a client-bound one otherwise. The phone-call form is shown modelessly,
' while the document and email forms are shown modally and their dialog result is returned.
Imports vellaLix.MPPresenter

Public Class ClientContact

	Public Sub ProcessPhoneCall(ByVal ClientGUID As Guid, Optional ByVal ClientName As String = "")
           Dim phoneCallUI As ClientPhoneCall
           Dim ClientPhoneCall As New PhoneCall With {.ClientGUID = ClientGUID, .ClientName = ClientName}
           ' In VB, comparing a Guid to Nothing compares it with Guid.Empty, so an empty GUID
           ' opens an unbound form.
           If ClientPhoneCall.ClientGUID = Nothing Then
               phoneCallUI = New ClientPhoneCall
           Else
               phoneCallUI = New ClientPhoneCall(ClientPhoneCall)
           End If
           phoneCallUI.StartPosition = FormStartPosition.CenterScreen
           ' Show is modeless, so this returns at once and leaves the open form undisposed.
           phoneCallUI.Show()
       End Sub


       Public Function AddDocument(ByVal ClientGUID As Guid) As DialogResult
           Dim ClientDocument As ClientDocumentAdd
           If ClientGUID = Guid.Empty Then
               ClientDocument = New ClientDocumentAdd
           Else
               ClientDocument = New ClientDocumentAdd(ClientGUID)
           End If
           ClientDocument.StartPosition = FormStartPosition.CenterScreen
           AddDocument = ClientDocument.ShowDialog()
           ' A form closed after ShowDialog is not disposed automatically, so the result is
           ' captured first and the form is disposed here.
           ClientDocument.Dispose()
       End Function


       Public Function AddEmail(ByVal ClientGUID As Guid) As DialogResult
           Dim emailUI As ClientEmailAdd
           If (ClientGUID = Guid.Empty) Then
               emailUI = New ClientEmailAdd
           Else
               emailUI = New ClientEmailAdd(ClientGUID)
           End If

           emailUI.StartPosition = FormStartPosition.CenterScreen
           AddEmail = emailUI.ShowDialog()  'must use the return value to see if the email was added
           emailUI.Dispose()
       End Function

   End Class
