' Presenter behind a single-SMS form: the constructor loads the client list into the view, and
' SendMessage sends the view's message to the number typed in it. SendMessage checks account
' details, then connectivity, then normalises the number to the view's country prefix. It sends
' either through uSMS or, when the global-replies setting is 1, as an email to an SMS gateway
' address. Every outcome is reported with a message box, and the method returns True only for a
' send that did not fail. GetMobileNumbers fills the view's number list for the selected client.
Imports vellaLix.MPPresenter

Public Class SMSSinglePresenter
    Private _view As ISMSSingle
    Private _SMS As uSMS
    Private _smsHelper As SMSHelper

    Sub New(ByVal view As ISMSSingle)
        Me._view = view
        Me._smsHelper = New SMSHelper
        ' The same helper is passed to uSMS and is later queried for SMSDetailsEntered and
        ' ReplyOption, so both objects work from one helper instance.
        Me._SMS = New uSMS(Me._smsHelper)

        ' The view's ClientList is assigned before the constructor returns, so the view must be
        ' able to take it at that point.
        FillClientList()
    End Sub

    Private Sub FillClientList()
        Dim da As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter
        Dim ds As New MPBF.dpClientListDataSet
        da.Fill(ds, 1, 0, False, False)
        Me._view.ClientList = ds
    End Sub

    Public Function SendMessage() As Boolean

        ' The checks run in a fixed order, details first and then connectivity. Each failing check
        ' shows its own warning and returns False before the number is read.
        If Not Me._smsHelper.SMSDetailsEntered() Then
            'No SMS Detail Settings exists.
            DevExpress.XtraEditors.XtraMessageBox.Show("SMS Account Information has not been entered in the Options form.", "SMS Account Details Check", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If Not Me._SMS.CheckInternet Then
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Unable to connect to the SMS Service Provider.{0}Please check your internet connection is active and double check that the SMS Account details (inc username and password) are correctly entered.", vbNewLine), "Connection Test", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Try

            Dim UInum As String = Me._view.MobileNumber()

            ' An empty number returns False at the else branch without showing any message.
            If Not String.Empty.Equals(UInum) Then
                UInum = UInum.TrimStart(" "c, "*"c)
                ' Only one leading zero is dropped. For example, "0412 345*678" with CountryID
                ' "61" becomes "412 345*678", then "61412 345*678", and finally "61412345678".
                If UInum.StartsWith("0") Then
                    UInum = Mid(UInum, 2)
                End If

                ' A number already typed with the country code, such as "61412...", is left
                ' without a second prefix.
                If Not UInum.StartsWith(Me._view.CountryID) Then
                    UInum = String.Concat(Me._view.CountryID, UInum)
                End If
                ' Spaces and asterisks are removed only after the prefix check, so that check sees
                ' the number as typed, apart from any leading spaces and asterisks.
                UInum = Replace(UInum, " ", "")
                UInum = Replace(UInum, "*", "")

                Me._SMS.Sendername = My.MyApplication.LANNEVEL.SMSHeader
                Dim SendResult As String = ""

                ' Any setting value other than 1 sends through uSMS directly.
                If Not (My.MyApplication.LANNEVEL.SMSGlobalReplies = 1) Then
                    SendResult = Me._SMS.SendMessage(Me._view.Message, UInum, Me._SMS.Sendername, Guid.Empty, False, Me._smsHelper.ReplyOption)
                Else
                    Dim eParam As New uEmail(My.MyApplication.LANNEVEL)
                    Dim smsGlobalEmail As String = String.Format("{0}@email.smsglobal.com", UInum)
                    With eParam
                        .Sendername = "vellaLix"
                        .AdhocEmailSubjectLine = "vellaLix Adhoc SMS"
                        .SMTPServer = My.MyApplication.LANNEVEL.SMTPServer
                        .SMTPSendFromAddress = My.MyApplication.LANNEVEL.UserEmailAddress
                        .SMTPSendFromName = "vellaLix"
                        .SMTPUsername = My.MyApplication.LANNEVEL.SMTPUsername
                        .SMTPPassword = My.MyApplication.LANNEVEL.SMTPPassword
                        .UseSSL = My.MyApplication.LANNEVEL.SMTPUseSSL
                        .SMTPPort = My.MyApplication.LANNEVEL.SMTPPort
                    End With

                    Dim smsRecips As New List(Of String)
                    smsRecips.Add(smsGlobalEmail)
                    ' On failure SendResult becomes "ERR", which the check below shows as an
                    ' error. On success, contact history is recorded against Guid.Empty and the
                    ' success box is shown here.
                    If Not eParam.SendEmailEx(smsRecips, Me._view.Message, uEmail.EmailMessageType.Adhoc, Nothing, False, True, "") Then
                        SendResult = "ERR"
                    Else
                        SendResult = "EMAIL2SMS_OK"
                        Me._SMS.MessageBody = Me._view.Message
                        Me._SMS.AddToContactHistory(Guid.Empty, UInum, False)

                        DevExpress.XtraEditors.XtraMessageBox.Show("Message successfully sent", "Message sent", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

                ' Only a result beginning with "ERR" counts as failure; any other string,
                ' including an empty one, returns True.
                If SendResult.StartsWith("ERR") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(SendResult, "Error sending message", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If

        Catch ex As Exception
            ' After an exception the method falls through to the final Return False.
            DevExpress.XtraEditors.XtraMessageBox.Show(String.Format("Error sending SMS - Message Details:{0}{1}", vbNewLine, ex.Message), "SMS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return False
    End Function

    Public Sub GetMobileNumbers()
        ' This reads ClientGUID from the view, so it gives the numbers of whichever client the
        ' view currently holds.
        Me._view.MobileNumberList = Me._SMS.GetMobilePhones(Me._view.ClientGUID)
    End Sub

End Class
