#Region " Imports "

Imports vellaLix.MPBF
Imports System.IO

#End Region ' Imports

''' <summary>
''' Presenter for the e-mail add view. It loads the client list on construction and saves mail under
''' the client GUID held on the view's Email.
''' </summary>
Public Class ClientEmailAddPresenter

#Region " Members "

    ''' <summary>
    ''' The view that is controlled by this presenter.
    ''' </summary>
    ''' <remarks></remarks>
    Private _view As IClientEmailAdd

#End Region ' Members

#Region " Constructor "

    ''' <summary>
    ''' Initialises the presenter.
    ''' </summary>
    ''' <param name="view">The view under control of the presenter.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal view As IClientEmailAdd)
        _view = view
        ' The constructor queries the database, so building the presenter needs a working data
        ' connection.
        Init()

    End Sub

#End Region  ' Constructor

#Region " Initialise "

    Private Sub Init()

        Dim dsClientList As dpClientListDataSet
        Dim adpClientList As IdpClientListDataAdapter

        dsClientList = New dpClientListDataSet
        adpClientList = DataAdapterFactory.GetdpClientListDataAdapter
        ' Whether inactive clients are listed follows the configuration setting.
        adpClientList.Fill(dsClientList, 1, 0, MPLicense.Config.IncludeInactiveClientsInClientList, False)
        _view.ClientList = dsClientList

    End Sub

    ''' <summary>
    ''' Saves every mail currently selected in Outlook, not a message passed in.
    ''' </summary>
    Public Sub SaveEmail()

        Dim ces As New ClientEmailSave
        ces.SaveEmail(_view.Email.ClientGUID)

    End Sub

    ''' <summary>
    ''' Saves a message already parsed by LumiSoft.
    ''' </summary>
    Public Sub SaveEmail(ByVal emailMsg As LumiSoft.Net.Mime.Mime)
        Dim ccs As New ClientEmailSave

        ccs.SaveEmail(_view.Email.ClientGUID, emailMsg)
    End Sub

#End Region ' Initialise

#Region " Helper Methods "
    ''' <summary>
    ''' Builds a Title, Sender and attachment block for each selected item. Blocks are concatenated
    ''' with no line between them. Every selected item must be a MailItem, or the cast throws.
    ''' </summary>
    Public Function GetEmailDetails() As String

        ' Required namespaces
        Dim objApp As Microsoft.Office.Interop.Outlook.Application
        Dim objSel As Microsoft.Office.Interop.Outlook.Selection
        Dim strDetails As String
        strDetails = ""

        Dim strAttachmentDetails As String
        Dim objItem As Microsoft.Office.Interop.Outlook.MailItem
        Dim objObject As Object
        Dim strSenderName As String
        Dim strTitle As String
        Dim I As Integer

        ' CLSID_OutlookApplication = {0006F03A-0000-0000-C000-000000000046}
        objApp = New Microsoft.Office.Interop.Outlook.Application()
        ' Gets the currently selected objects
        objSel = objApp.ActiveExplorer.Selection

        ' Gets all the properties of the selected objects 
        ' in the Outlook application

        For Each objObject In objSel
            ' We will use mailitem as we are doing Email
            objItem = CType(objObject, Microsoft.Office.Interop.Outlook.MailItem)

            ' Save the the properties subject, sendername
            ' and the save the attachment files as one long string
            strTitle = objItem.Subject
            strSenderName = objItem.SenderName
            strAttachmentDetails = ""
            ' Outlook collections are indexed from 1.
            For I = 1 To objItem.Attachments.Count
                strAttachmentDetails += objItem.Attachments(I).FileName + vbCrLf
            Next I
            If strAttachmentDetails = "" Then
                strAttachmentDetails = "No attachments"
            End If
            strDetails = strDetails & "Title: " & strTitle & _
            vbCrLf & "Sender: " & strSenderName & _
            vbCrLf & strAttachmentDetails
        Next objObject

        ' Return the string value to the caller
        GetEmailDetails = strDetails

    End Function

    ''' <summary>
    ''' Besides returning the details, this writes an .eml file named after the subject into the
    ''' temp folder and leaves it there.
    ''' </summary>
    Public Function GetEmailDetails(ByVal emailmsg As LumiSoft.Net.Mime.Mime) As String

        Dim strDetails As String
        Dim strAttachmentDetails As String
        Dim mimeEnt As LumiSoft.Net.Mime.MimeEntity
        Dim mainEnt As LumiSoft.Net.Mime.MainEntity
        Dim mds As New ClientDocumentSave

        Dim strSenderName As String
        Dim strTitle As String
        Dim invalidChars() As String
        Dim fileName As String
        Dim i As Integer
        Dim j As Integer
        Dim tempDirectory As String
        tempDirectory = My.Computer.FileSystem.SpecialDirectories.Temp

        mimeEnt = emailmsg.MainEntity

        ' Characters not allowed in Windows file names become "-". For example, "Re: Q1?" becomes
        ' "Re- Q1-". Spaces are kept here.
        invalidChars = {"\", "/", ":", "*", "?", """", "<", ">", "|"}

        strTitle = mimeEnt.Subject

        For j = 0 To invalidChars.Length - 1
            strTitle = Replace(strTitle, invalidChars(j), "-")
        Next

        fileName = Path.Combine(tempDirectory, strTitle & ".eml")
        emailmsg.ToFile(fileName)

        strAttachmentDetails = ""
        For i = 0 To emailmsg.Attachments.Length - 1
            ' Attachment names are joined with no separator, unlike the Outlook overloads, which
            ' end each name with a line break.
            strAttachmentDetails += emailmsg.Attachments(i).ContentDisposition_FileName
        Next i
        If strAttachmentDetails = "" Then
            strAttachmentDetails = "No attachments"
        End If
        ' The title reported here is the cleaned subject, not the original.
        strDetails = "Title: " & strTitle & _
        vbCrLf & "Sender: " & mimeEnt.From.ToAddressListString & _
        vbCrLf & strAttachmentDetails

        Return strDetails

    End Function

    Public Function GetEmailDetails(ByVal msgFile As String) As String

        ' Required namespaces
        Dim objApp As Microsoft.Office.Interop.Outlook.Application
        Dim strDetails As String
        strDetails = ""

        Dim strAttachmentDetails As String
        Dim objItem As Microsoft.Office.Interop.Outlook.MailItem
        Dim objObject As Object
        Dim strSenderName As String
        Dim strTitle As String
        Dim I As Integer

        ' CLSID_OutlookApplication = {0006F03A-0000-0000-C000-000000000046}
        objApp = New Microsoft.Office.Interop.Outlook.Application()
        ' Opens the message file passed in by the caller
        objObject = objApp.Session.OpenSharedItem(msgFile)

        ' Gets all the properties of the opened item
        ' in the Outlook application

        For Each objObject In New Object() {objObject}
            ' We will use mailitem as we are doing Email
            objItem = CType(objObject, Microsoft.Office.Interop.Outlook.MailItem)

            ' Save the the properties subject, sendername
            ' and the save the attachment files as one long string
            strTitle = objItem.Subject
            strSenderName = objItem.SenderName
            strAttachmentDetails = ""
            For I = 1 To objItem.Attachments.Count
                strAttachmentDetails += objItem.Attachments(I).FileName + vbCrLf
            Next I
            If strAttachmentDetails = "" Then
                strAttachmentDetails = "No attachments"
            End If
            strDetails = strDetails & "Title: " & strTitle & _
            vbCrLf & "Sender: " & strSenderName & _
            vbCrLf & strAttachmentDetails
        Next objObject

        ' Return the string value to the caller
        GetEmailDetails = strDetails

    End Function

#End Region  ' Helper Methods
End Class
