#Region " Imports "

Imports vellaLix.MPBF
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

#End Region ' Imports

''' <summary>
''' Writes each mail to a temp file, records it through ClientDocumentSave as an Email contact, then
''' deletes the temp file. No network copy is made here.
''' </summary>
Public Class ClientEmailSave

    Public Sub SaveEmail(ByVal ClientGUID As Guid)


        Dim mds As ClientDocumentSave
        Dim objApp As Microsoft.Office.Interop.Outlook.Application

        ' CLSID_OutlookApplication = {0006F03A-0000-0000-C000-000000000046}
        Dim CLSID_OutlookApplication As New System.Guid("0006F03A-0000-0000-C000-000000000046")
        ' Outlook is created through its COM class ID rather than New, as in
        ' ClientEmailAddPresenter.
        objApp = CType(System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(CLSID_OutlookApplication)),  _
            Microsoft.Office.Interop.Outlook.Application)

        mds = New ClientDocumentSave

        Dim objSel As Microsoft.Office.Interop.Outlook.Selection
        ' Gets the currently selected objects
        objSel = objApp.ActiveExplorer.Selection

        ' Gets all the properties of the selected objects 
        ' in the Outlook application
        Dim objItem As Microsoft.Office.Interop.Outlook.MailItem
        Dim objObject As Object
        Dim strLocalSavePath As String = My.Computer.FileSystem.SpecialDirectories.Temp

        Dim strSaveFilePath As String

        Dim strTitle As String
        Dim strAttachmentDetails As String
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim invalidChars() As String = {"\", "/", ":", "*", "?", """", "<", ">", "|"}

        For Each objObject In objSel
            ' We will use mailitem as we are doing Email
            objItem = CType(objObject, Microsoft.Office.Interop.Outlook.MailItem)

            ' Save the the properties subject, sendername
            ' and the save the attachment files as one long string
            If Not IsNothing(objItem.Subject) AndAlso objItem.Subject.Length > 0 Then

                strTitle = objItem.Subject
                For I = 0 To invalidChars.Length - 1
                    strTitle = Replace(strTitle, invalidChars(I), "-")
                Next

                ' Two selected mails with the same subject share this temp name. Each is saved and
                ' deleted before the next one is handled.
                strSaveFilePath = IO.Path.Combine(strLocalSavePath, strTitle & ".msg")

                objItem.SaveAs(strSaveFilePath)


                strAttachmentDetails = ""

                ' Errors while listing attachments are ignored. The description then holds
                ' whatever names were gathered, possibly none.
                Try
                    For J = 1 To objItem.Attachments.Count
                        strAttachmentDetails += objItem.Attachments(J).FileName + vbCrLf
                    Next J
                    If strAttachmentDetails = "" Then
                        strAttachmentDetails = "No attachments"
                    End If
                Catch
                End Try

                ' SaveDocumentProcess catches its own errors, so this Catch only sees failures
                ' while building the full description. The retry uses the title alone.
                Try
                    mds.SaveDocumentProcess(ClientGUID, strSaveFilePath, _
                                            strTitle & vbCrLf & "Sender: " & objItem.SenderEmailAddress & vbCrLf & objItem.SentOn.ToString & _
                                            vbCrLf & strAttachmentDetails, ApplicationEnums.ContactType.Email)
                Catch ex As Exception
                    mds.SaveDocumentProcess(ClientGUID, strSaveFilePath, strTitle, ApplicationEnums.ContactType.Email)
                End Try

                IO.File.Delete(strSaveFilePath)
            Else
                MsgBox("An email cannot be saved unless it has a Subject line", , "No Subject Line")
            End If
        Next objObject

    End Sub

    ''' <summary>
    ''' Saves an .EML file to Local Storage, and saves a record of it in the Contacts table.
    ''' </summary>
    ''' <param name="ClientGUID">The active client's GUID.</param>
    ''' <param name="emailmsg">The email message object containing the email.</param>
    ''' <remarks>Because of the User Interface aspects of this class, it cannot be built on the principle of being stateless. 
    ''' It does, however, need to observe stateless behaviour: Any forms or user controls that call it must release it after use in order to
    ''' conserve the user's limited resources.</remarks>
    Public Sub SaveEmail(ByVal ClientGUID As Guid, ByVal emailmsg As LumiSoft.Net.Mime.Mime)

        ' A null message means the drop held no mail, for example pasted text.
        If IsNothing(emailmsg) Then
            XtraMessageBox.Show("Please drag an email from Outlook, Outlook Express, or Windows Mail to this window." & vbCrLf & _
                                "It is not designed to hold text pasted into it" & vbCrLf & vbCrLf & _
                                "If you wish to record text, please record it as a Phone message", _
                                "No Email message found", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Dim mds As New ClientDocumentSave

        Dim strLocalSavePath As String = My.Computer.FileSystem.SpecialDirectories.Temp
        Dim strEmlPath As String

        Dim strTitle As String
        Dim strAttachmentDetails As String
        Dim I As Integer
        Dim J As Integer
        ' Spaces are also replaced here. For example, "Re: Q1 plan" becomes "Re--Q1-plan".
        Dim invalidChars() As String = {"\", "/", ":", "*", "?", """", "<", ">", "|", " "}

        If Not IsNothing(emailmsg.MainEntity.Subject) AndAlso emailmsg.MainEntity.Subject.Length > 0 Then

            strTitle = emailmsg.MainEntity.Subject

            For I = 0 To invalidChars.Length - 1
                strTitle = Replace(strTitle, invalidChars(I), "-")
            Next

            strEmlPath = IO.Path.Combine(strLocalSavePath, strTitle & ".eml")

            emailmsg.ToFile(strEmlPath)

            strAttachmentDetails = ""
            For Each ent As LumiSoft.Net.Mime.MimeEntity In emailmsg.Attachments()
                ' Attachment names are joined with no separator.
                strAttachmentDetails = strAttachmentDetails & ent.ContentDisposition_FileName
            Next ent
            If strAttachmentDetails = "" Then
                strAttachmentDetails = "No attachments"
            End If

            mds.SaveDocumentProcess(ClientGUID, strEmlPath, _
                                    strTitle & vbCrLf & "Sender: " & emailmsg.MainEntity.From.ToAddressListString & vbCrLf & emailmsg.MainEntity.Date.ToString & _
                                    vbCrLf & strAttachmentDetails, ApplicationEnums.ContactType.Email)

            IO.File.Delete(strEmlPath)
        Else
            MsgBox("An email cannot be saved unless it has a Subject line", , "No Subject Line")
        End If

    End Sub

    ''' <summary>
    ''' Saves an .EML file to Local Storage, and saves a record of it in the Contacts table.
    ''' </summary>
    ''' <param name="ClientGUID">The active client's GUID.</param>
    ''' <param name="emailmsg">The email message object containing the email.</param>
    ''' <remarks>Because of the User Interface aspects of this class, it cannot be built on the principle of being stateless. 
    ''' It does, however, need to observe stateless behaviour: Any forms or user controls that call it must release it after use in order to
    ''' conserve the user's limited resources.</remarks>
    Public Sub SaveEmailEx(ByVal ClientGUID As Guid, ByVal emailmsg As Net.Mail.MailMessage, ByVal attachmentInfo As String)

        ' A null message means the drop held no mail.
        If IsNothing(emailmsg) Then
            XtraMessageBox.Show("Please drag an email from Outlook, Outlook Express, or Windows Mail to this window." & vbCrLf & _
                                "It is not designed to hold text pasted into it" & vbCrLf & vbCrLf & _
                                "If you wish to record text, please record it as a Phone message", _
                                "No Email message found", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Exit Sub
        End If

        Dim mds As New ClientDocumentSave

        Dim strLocalSavePath As String = My.Computer.FileSystem.SpecialDirectories.Temp

        Dim strEmlPath As String

        Dim strTitle As String
        Dim strAttachmentDetails As String
        Dim I As Integer
        Dim J As Integer
        Dim invalidChars() As String = {"\", "/", ":", "*", "?", """", "<", ">", "|", " "}

        If Not IsNothing(emailmsg.Subject) AndAlso emailmsg.Subject.Length > 0 Then

            strTitle = emailmsg.Subject

            For I = 0 To invalidChars.Length - 1
                strTitle = Replace(strTitle, invalidChars(I), "-")
            Next

            strEmlPath = IO.Path.Combine(strLocalSavePath, strTitle & ".eml")

            MailMessageExt.Save(emailmsg, strEmlPath)

            ' Nothing compares equal to "" in VB, so a null attachmentInfo is also replaced.
            If attachmentInfo = "" Then
                attachmentInfo = "No attachments"
            End If

            ' The time recorded is the time of saving, as a short time, not the mail's sent date.
            mds.SaveDocumentProcess(ClientGUID, strEmlPath, _
                                    strTitle & vbCrLf & "Sender: " & emailmsg.From.Address & vbCrLf & Date.Now.ToShortTimeString & _
                                    vbCrLf & attachmentInfo, ApplicationEnums.ContactType.Email)

            IO.File.Delete(strEmlPath)
        Else
            MsgBox("An email cannot be saved unless it has a Subject line", , "No Subject Line")
        End If

    End Sub


End Class
