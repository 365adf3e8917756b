' The MailChimp sync (006) against a small MailChimp API answered on this machine (the MailChimpUrl
' setting points there), with the clients of a fresh solo database.
Imports DevExpress.Xpo
Imports Microsoft.Win32
Imports System.Data.SqlServerCe
Imports System.Net
Imports vellaLix.MPPresenter
Imports Xunit

Namespace Presenters

    ''' <summary>
    ''' Tests the MailChimp presenter against an HttpListener on a random localhost port. The
    ''' constructor writes that listener's address as MailChimpUrl under a per-instance registry key
    ''' and points MPLicense.Config at that key. It also builds a fresh solo database and makes it
    ''' XPO's default data layer, and Dispose undoes each of these. The class is itself the
    ''' IMailChimp view, so the presenter reads the key and list ID from it. Each test queues
    ''' replies with Answer before the presenter call that sends those requests, then checks what
    ''' was recorded.
    ''' </summary>
    <Collection("XpoDefault")>
    Public Class MailChimpPresenterTests
        Implements IDisposable, IMailChimp

        ''' <summary>
        ''' A new GUID in the name gives every test instance its own database file in the temp
        ''' folder, so rows seeded by one test are never seen by another.
        ''' </summary>
        Private ReadOnly _file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sdf")
        ''' <summary>
        ''' Per-instance path under HKEY_CURRENT_USER; Dispose deletes the whole tree, taking the
        ''' App and User subkeys with it.
        ''' </summary>
        Private ReadOnly _key As String = "Software\vellaLixTests\" & Guid.NewGuid().ToString("N")
        Private ReadOnly _listener As New HttpListener
        ''' <summary>
        ''' Filled by Answer's background task under a lock, one entry per request in arrival order.
        ''' </summary>
        Private ReadOnly _requests As New List(Of String)
        ''' <summary>
        ''' HttpListener prefixes must end with a slash; the /3.0/ path here is also why the
        ''' asserted request paths start with /3.0/.
        ''' </summary>
        Private ReadOnly _url As String

        Public Sub New()
            MPLicense.Config.CreateSoloDatabase("Data Source=" & _file)
            ' AutoCreateOption.None means XPO adds no tables, so the schema must already be in the
            ' file, which CreateSoloDatabase on the line before provides.
            XpoDefault.DataLayer = XpoDefault.GetDataLayer(DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(_file, ""), AutoCreateOption.None)
            ' Cleared so that a later default session is made over the new data layer and not left
            ' bound to an earlier test's database.
            Session.DefaultSession = Nothing
            ' Next's upper bound is exclusive, so the port falls in 20000 to 59999.
            Dim port As Integer = New Random().Next(20000, 60000)
            _url = String.Format("http://localhost:{0}/3.0/", port)
            _listener.Prefixes.Add(_url)
            _listener.Start()
            Registry.CurrentUser.CreateSubKey(_key & "\App").Close()
            ' The User key holds MailChimpUrl, which sends the presenter's HTTP calls to the
            ' listener; the App key is only created empty.
            Registry.CurrentUser.CreateSubKey(_key & "\User").SetValue("MailChimpUrl", _url)
            MPLicense.Config.RegistryBase_App = "HKEY_CURRENT_USER\" & _key & "\App"
            MPLicense.Config.RegistryBase_User = "HKEY_CURRENT_USER\" & _key & "\User"
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Close()
            ' Blank bases detach Config from the test key before the key is deleted below.
            MPLicense.Config.RegistryBase_App = ""
            MPLicense.Config.RegistryBase_User = ""
            Registry.CurrentUser.DeleteSubKeyTree(_key)
            XpoDefault.DataLayer = Nothing
            IO.File.Delete(_file)
        End Sub

        ''' <summary>
        ''' Fixed credentials; the list ID reappears in the asserted request path /lists/list1/.
        ''' </summary>
        Public Property APIKey As String = "abc123-us9" Implements IMailChimp.APIKey
        Public Property ListID As String = "list1" Implements IMailChimp.ListID
        ''' <summary>
        ''' Log messages are dropped; the test checks results and recorded requests only.
        ''' </summary>
        Public Sub LogMC(message As String) Implements IMailChimp.LogMC
        End Sub

        ' Answers each request the sync sends with the given reply and notes it as "METHOD path body".
        Private Sub Answer(ByVal count As Integer, ByVal reply As String)
            ' Runs on a pool thread because the presenter blocks on each HTTP reply while
            ' GetContext blocks waiting for the request; Answer is therefore called before the
            ' presenter call, with count equal to the requests that call sends.
            Threading.Tasks.Task.Run(Sub()
                                         For i As Integer = 1 To count
                                             Dim context As HttpListenerContext = _listener.GetContext()
                                             Using reader As New IO.StreamReader(context.Request.InputStream)
                                                 SyncLock _requests
                                                     ' Records entries such as "PUT
                                                     ' /3.0/lists/list1/members/<id> {json}";
                                                     ' AbsolutePath leaves out host and port.
                                                     _requests.Add(context.Request.HttpMethod & " " & context.Request.Url.AbsolutePath & " " & reader.ReadToEnd())
                                                 End SyncLock
                                             End Using
                                             Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(reply)
                                             context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                             ' Closing the response ends the reply so the
                                             ' presenter's read completes.
                                             context.Response.Close()
                                         Next
                                     End Sub)
        End Sub

        ' The credentials test reads the list's subscriber count; the sync puts the living clients
        ' on the mailing list who have an e-mail address into the list, by their primary address.
        <Fact>
        Public Sub MailChimp_TestsTheListAndSyncsTheMailingListClients()
            Using con As New SqlCeConnection("Data Source=" & _file)
                con.Open()
                ' Each row is GUID, first name, MailingList, Deceased: Ann is on the list and
                ' alive, Bob is off the list, Cy is on the list but deceased, so only Ann
                ' qualifies.
                For Each row As String() In {New String() {"3f2504e0-4f89-11d3-9a0c-0305e82c3301", "Ann", "1", "0"}, New String() {"3f2504e0-4f89-11d3-9a0c-0305e82c3302", "Bob", "0", "0"}, New String() {"3f2504e0-4f89-11d3-9a0c-0305e82c3303", "Cy", "1", "1"}}
                    Using c As New SqlCeCommand("INSERT INTO Client (ClientGUID, FirstName, LastName, MailingList, Deceased, ClientEntryTypeID) VALUES ('" & row(0) & "', '" & row(1) & "', 'Lee', " & row(2) & ", " & row(3) & ", 1)", con) : c.ExecuteNonQuery() : End Using
                    Using c As New SqlCeCommand("INSERT INTO Email (EmailGUID, ClientGUID, PrimaryEmail, EmailAddress) VALUES ('" & Guid.NewGuid().ToString() & "', '" & row(0) & "', 1, '" & row(1) & "@Example.org')", con) : c.ExecuteNonQuery() : End Using
                Next
            End Using
            Dim presenter As New MailChimpPresenter(Me)

            ' One request for the credentials check; the reply's member_count of 42 comes back
            ' from TestCredentials as the string "42".
            Answer(1, "{""id"":""list1"",""stats"":{""member_count"":42}}")
            Assert.Equal("42", presenter.TestCredentials())

            ' One reply queued, for the single member the sync should send.
            Answer(1, "{""id"":""x""}")
            Assert.StartsWith("1 clients", presenter.SyncClients())
            Dim put As String = _requests.Last()
            ' The member is addressed by a 32-digit lower-case hex id under the list, followed by
            ' the JSON body after the space.
            Assert.Matches("^PUT /3.0/lists/list1/members/[0-9a-f]{32} ", put)
            Assert.Contains("""email_address"":""Ann@Example.org""", put)
            Assert.Contains("""FNAME"":""Ann""", put)
            ' Two requests in all, the credentials check and Ann's PUT, so nothing was sent for
            ' Bob or Cy.
            Assert.Equal(2, _requests.Count)
        End Sub

    End Class

End Namespace
