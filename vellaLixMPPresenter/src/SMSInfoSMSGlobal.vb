Imports System
Imports System.Net
Imports System.IO
Public Class SMSInfoSMSGlobal
    Implements ISMSInfo
#Region "Constants"

    ' The gateway's and the replies service's addresses are settings (registry values SMSGatewayUrl and
    ' SMSRepliesUrl) whose defaults are the services' own addresses.
    Shared ReadOnly strBaseHTTPString As String = MPLicense.Config.GetRegistryValue("SMSGatewayUrl", "https://www.smsglobal.com") & "/http-api.php?{0}"
    Shared ReadOnly strBaseCreditString As String = MPLicense.Config.GetRegistryValue("SMSGatewayUrl", "https://www.smsglobal.com") & "/credit-api.php?{0}"
    Const strSend_ReplyToSenderID As String = "action=sendsms&maxsplit=4&user={0}&password={1}&userfield={2}&to={3}&text={4}&from={5}"
    Const strSend_ReplyToMP As String = "action=sendsms&maxsplit=4&user={0}&password={1}&userfield={2}&to={3}&text={4}&from={5}&api=1"
    Const strGetCredit As String = "user={0}&password={1}&country={2}"
    Shared ReadOnly strQueryResult As String = MPLicense.Config.GetRegistryValue("SMSGatewayUrl", "https://www.smsglobal.com") & "/mobileworks/dlrstatus.php?user={0}&pass={1}&msgid={2}"

    Shared ReadOnly strQuerySMSReplies As String = MPLicense.Config.GetRegistryValue("SMSRepliesUrl", "http://sms.replies.example") & "/default.aspx?chkreply=1&username={0}"
#End Region

#Region "Properties"

    Private _UserInfo As String = ""
    Public Property UserInfo() As String Implements ISMSInfo.UserInfo
        Get
            Return Me._UserInfo
        End Get
        Set(ByVal value As String)
            Me._UserInfo = value
        End Set
    End Property

    Private _smsFROM As String
    Public Property smsFROM() As String Implements ISMSInfo.smsFROM
        Get
            Return Me._smsFROM
        End Get
        Set(ByVal value As String)
            Me._smsFROM = value
        End Set
    End Property
    Private _Username As String
    Public Property Username() As String Implements ISMSInfo.Username
        Get
            Return Me._Username
        End Get
        Set(ByVal value As String)
            Me._Username = value
        End Set
    End Property
    Private _APIID As String
    Public Property APIID() As String Implements ISMSInfo.APIID
        Get
            Return Me._APIID
        End Get
        Set(ByVal value As String)
            Me._APIID = value
        End Set
    End Property
    Private _Password As String
    Public Property Password() As String Implements ISMSInfo.Password
        Get
            Return Me._Password
        End Get
        Set(ByVal value As String)
            Me._Password = value
        End Set
    End Property

#End Region

#Region "Constructors"
    Public Sub New(ByVal SMS As ISMS)
        Me._Password = SMS.Password
        Me._Username = SMS.Username
    End Sub
    Private Sub New()
    End Sub
#End Region

#Region "Methods"

    Private Function RequestForResponse(ByVal url As Uri) As String
        Dim request As WebRequest = WebRequest.Create(url)
        Try
            Using response As WebResponse = request.GetResponse()
            request = Nothing
            Using sResponse As New StreamReader(response.GetResponseStream)
            Dim tmpStr As String = sResponse.ReadLine()
            ' Closed once read, or the connection stays taken and later requests wait for it.
            response.Close()

            If tmpStr.Contains("CREDITS") Then
                ' The response from the http command is poorly formatted
                Dim idx As Integer = tmpStr.LastIndexOf(":") + 2
                tmpStr = Mid(tmpStr, idx, Len(tmpStr) - idx)
            End If

            If tmpStr.StartsWith("OK:") Then
                ' Attempt to deconstruct the Message ID so that it only returns this value.
                ' The following string variables represent a sample returned string and a desired result
                ' Returned string: "OK: 0; Sent queued message ID: SMSGlobalMsgID sendto: Mobile number submission date: yyyy-mm-dd hh:mm:ss"
                ' Desired string: "SMSGlobalMsgID"
                Dim words As String() = tmpStr.Split(New [Char]() {" "c})
                Dim idx As Integer = words.Length() - 1
                Dim strXvar As String = words(idx)
                ' "Sent queued message ID:" has now been removed from the string.
                Dim subwords As String() = strXvar.Split(New [Char]() {":"c})
                ' using just the 'Message ID' string, it has been split by ':'
                idx = subwords.Length - 1
                tmpStr = subwords(idx)
                ' "Sent queued message ID: " has now been removed from the string leaving just the Message ID returned by the SMS Gateway Provider
            End If

            Return tmpStr
            End Using
            End Using

        Catch ex As Exception
            request = Nothing
            Return String.Empty
        End Try
    End Function

    Public Function SufficientBalance() As Boolean Implements ISMSInfo.SufficientBalance
        Try
            If QueryBalance() > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function QueryBalance() As String Implements ISMSInfo.QueryBalance
        Dim country As String
        Dim uri As Uri
        country = MPLicense.Config.GetSMSCountry
        uri = New Uri(String.Format(strBaseCreditString, String.Format(strGetCredit, Me._Username, Me._Password, country)))

        ' Result is country quota, presently balance of this value is not used. It is recommended that
        ' users message SMSGlobal Support to organise account credits for country defaults.
        Return Me.RequestForResponse(uri)

    End Function

    Public Function QueryMsgResult(ByVal sMSMsgID As String) As String Implements ISMSInfo.QueryMsgResult
        Dim uri As New Uri(String.Format(strQueryResult, Me._Username, Me._Password, sMSMsgID))
        Dim rtnString As String = Me.RequestForResponse(uri)
        rtnString = GetReturnCode(rtnString)
        Return rtnString
    End Function

    Public Function QuerySMSReplies() As String Implements ISMSInfo.QuerySMSReplies
        Dim uri As New Uri(String.Format(strQuerySMSReplies, Me._Username))
        Return Me.RequestForResponse(uri)
    End Function

    Private Function GetReturnCode(ByVal rslt As String) As String
        Select Case rslt.ToUpper
            Case "DELIVRD" : Return "004" ' Delivered
            Case "ACCEPTD" : Return "003" ' OK
            Case "EXPIRED" : Return "010" ' "EXPIRED
            Case "UNDELIV" : Return "007" ' ITU ? Undeliverable
            Case "SENT" : Return "002" ' Pending
            Case Else : Return "000" ' Pending
        End Select
    End Function

    Public Function SendMsg(ByVal message As String, ByVal mobileNumber As String, ByVal fromNumber As String, Optional ByVal replyOption As Integer = -1) As String Implements ISMSInfo.SendMsg
        Dim uri As Uri = Nothing
        Me._UserInfo = Guid.NewGuid.ToString
        Dim userInfoStr As String = String.Format("{0}|{1}", Me._Username, Me._UserInfo)

        Dim _message As String = System.Uri.EscapeDataString(message)
        Select Case replyOption
            Case 1
            Case 3
                uri = New Uri(String.Format(strBaseHTTPString, String.Format(strSend_ReplyToMP, Me._Username, Me._Password, userInfoStr, mobileNumber, _message, fromNumber)))
            Case Else
                uri = New Uri(String.Format(strBaseHTTPString, String.Format(strSend_ReplyToSenderID, Me._Username, Me._Password, Me._UserInfo, mobileNumber, _message, fromNumber)))
        End Select
        Return Me.RequestForResponse(uri)
    End Function
#End Region

End Class
