Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data

''' <summary>
''' Keeps the practice's MailChimp list in step with the clients on the mailing list, through
''' MailChimp's web API (version 3). The API's address is the MailChimpUrl registry setting, so that
''' a try can point it at this machine; by default it is the data centre the API key names (the part
''' after its "-"). The key and the list come from the view.
''' </summary>
Public Class MailChimpPresenter

    Private Const DefaultUrl As String = "https://{0}.api.mailchimp.com/3.0/"
    Private _view As IMailChimp

    Public Sub New(ByVal view As IMailChimp)
        _view = view
    End Sub

    ''' <summary>
    ''' The number of subscribers in the list, or MailChimp's error text.
    ''' </summary>
    Public Function TestCredentials() As String
        Try
            Dim list As Dictionary(Of String, Object) = Send("GET", "lists/" & _view.ListID, Nothing)
            Return CStr(CType(list("stats"), Dictionary(Of String, Object))("member_count"))
        Catch ex As WebException
            Return ErrorText(ex)
        End Try
    End Function

    ''' <summary>
    ''' Adds or updates every living client on the mailing list who has an e-mail address (the
    ''' primary one first), and tells how many went through and which failed.
    ''' </summary>
    Public Function SyncClients() As String
        Dim synced As Integer = 0
        Dim failed As New StringBuilder
        Using uow As New UnitOfWork(XpoDefault.DataLayer)
            For Each client As Client In New XPCollection(Of Client)(uow, CriteriaOperator.Parse("MailingList = True AND Deceased = False"))
                Dim email As Data.Email = client.Emails.OrderByDescending(Function(e) e.PrimaryEmail).FirstOrDefault(Function(e) Not String.IsNullOrEmpty(e.EmailAddress))
                If email Is Nothing Then Continue For
                Dim member As New Dictionary(Of String, Object) From {
                    {"email_address", email.EmailAddress},
                    {"status_if_new", "subscribed"},
                    {"merge_fields", New Dictionary(Of String, Object) From {{"FNAME", client.FirstName}, {"LNAME", client.LastName}}}}
                Try
                    Send("PUT", String.Format("lists/{0}/members/{1}", _view.ListID, SubscriberHash(email.EmailAddress)), member)
                    synced += 1
                Catch ex As WebException
                    failed.AppendLine(email.EmailAddress & ": " & ErrorText(ex))
                End Try
            Next
        End Using
        _view.LogMC(String.Format("Synced {0}, failed: {1}", synced, failed))
        Return String.Format("{0} clients synchronised with MailChimp", synced) & If(failed.Length > 0, vbCrLf & "Not synchronised:" & vbCrLf & failed.ToString(), "")
    End Function

    Private Function Send(ByVal method As String, ByVal path As String, ByVal body As Object) As Dictionary(Of String, Object)
        Dim serializer As New JavaScriptSerializer
        Dim baseUrl As String = MPLicense.Config.GetRegistryValue("MailChimpUrl", String.Format(DefaultUrl, _view.APIKey.Substring(_view.APIKey.LastIndexOf("-"c) + 1)))
        Using client As New WebClient
            client.Encoding = Encoding.UTF8
            client.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes("vellaLix:" & _view.APIKey))
            client.Headers(HttpRequestHeader.ContentType) = "application/json"
            Dim address As New Uri(New Uri(baseUrl), path)
            Dim reply As String = If(body Is Nothing, client.DownloadString(address), client.UploadString(address, method, serializer.Serialize(body)))
            Return serializer.Deserialize(Of Dictionary(Of String, Object))(reply)
        End Using
    End Function

    ''' <summary>
    ''' MailChimp names a list member by the MD5 of the lower-case address.
    ''' </summary>
    Private Shared Function SubscriberHash(ByVal emailAddress As String) As String
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Return String.Concat(md5.ComputeHash(Encoding.UTF8.GetBytes(emailAddress.ToLowerInvariant())).Select(Function(b) b.ToString("x2")))
        End Using
    End Function

    ''' <summary>
    ''' The reply's "detail" when MailChimp sent one, else the failure's own message.
    ''' </summary>
    Private Shared Function ErrorText(ByVal ex As WebException) As String
        Try
            Using reader As New IO.StreamReader(ex.Response.GetResponseStream())
                Return CStr(New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(reader.ReadToEnd())("detail"))
            End Using
        Catch
            Return ex.Message
        End Try
    End Function

End Class
