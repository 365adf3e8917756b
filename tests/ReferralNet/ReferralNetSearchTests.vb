' The secure-messaging ID look-up: HL7_ReferralNet.Search asks the ReferralNet service, through the
' program's WCF client and its endpoint setting (Referral_Port_Soap12 in the .config), for the people
' matching a term and gives them as the table SecureIDSearchForm shows. The endpoint setting points at a
' listener on this machine that answers as the service does; the search runs in an application domain
' whose .config holds that setting.
Imports System.IO
Imports System.Net
Imports System.Threading.Tasks
Imports Xunit

Namespace ReferralNet

    Public Class ReferralNetSearchTests

        ''' <summary>
        ''' SOAP 1.2 envelope, matching messageVersion Soap12 in the config below; String.Format
        ''' puts each reply's content inside RecipientResponse in the Body.
        ''' </summary>
        Private Const Envelope As String = "<s:Envelope xmlns:s=""http://www.w3.org/2003/05/soap-envelope""><s:Body><RecipientResponse>{0}</RecipientResponse></s:Body></s:Envelope>"
        ''' <summary>
        ''' Namespace of the RegistryResponse element in both replies; its status attribute is
        ''' Success in the first reply and Failure in the second.
        ''' </summary>
        Private Const Registry As String = "urn:oasis:names:tc:ebxml-regrep:xsd:rs:3.0"

        <Fact>
        Public Sub SearchGivesTheMatchingPeopleOrTheServicesError()
            ' Binding to port 0 makes the system pick a free loopback port; the probe is stopped
            ' at once so the HttpListener can take that port for the service address.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Dim address As String = String.Format("http://localhost:{0}/referral/", CType(probe.LocalEndpoint, IPEndPoint).Port)
            probe.Stop()
            ' This temp file becomes the new domain's .config and is deleted in the Finally block.
            Dim config As String = Path.GetTempFileName()
            ' A custom binding with SOAP 1.2 text encoding over plain HTTP, and an endpoint whose
            ' name and contract are the ones the WCF client looks up.
            File.WriteAllText(config, "<configuration><system.serviceModel><bindings><customBinding><binding name=""Soap12"">" &
                "<textMessageEncoding messageVersion=""Soap12"" /><httpTransport /></binding></customBinding></bindings><client>" &
                "<endpoint name=""Referral_Port_Soap12"" address=""" & address & """ binding=""customBinding"" bindingConfiguration=""Soap12"" " &
                "contract=""ReferralNetWS.Referral_PortType"" /></client></system.serviceModel></configuration>")

            ' The replies are served in order, one per request: first a Success with a single
            ' Recipient, then a Failure whose codeContext is the text the second Find must raise
            ' as its message.
            Dim replies() As String = {
                "<RegistryResponse xmlns=""" & Registry & """ status=""Success"" /><Recipient xmlns=""urn:global-health:referralnet"" id=""urn:refnet:4711"">" &
                "<firstName>Amy</firstName><lastName>Jones</lastName><TelephoneNumber>03 9555 0100</TelephoneNumber><Status>NORMAL</Status></Recipient>",
                "<RegistryResponse xmlns=""" & Registry & """ status=""Failure""><RegistryErrorList><RegistryError codeContext=""The Recipient 'nobody' could not be located."" errorCode=""RECIPIENT"" /></RegistryErrorList></RegistryResponse>"}
            ' Filled by the service task, and read only after Find returns, because each request
            ' is recorded before its response is sent.
            Dim requests As New List(Of String)
            Dim listener As New HttpListener()
            listener.Prefixes.Add(address)
            listener.Start()
            ' Answers exactly as many requests as there are replies (two) and then ends;
            ' service.Wait below checks both were used.
            Dim service As Task = Task.Run(
                Sub()
                    For Each reply As String In replies
                        Dim context As HttpListenerContext = listener.GetContext()
                        ' Keeps the raw SOAP request body so the test can check the action and the
                        ' search term.
                        requests.Add(New StreamReader(context.Request.InputStream).ReadToEnd())
                        Dim body() As Byte = Text.Encoding.UTF8.GetBytes(String.Format(Envelope, reply))
                        ' The SOAP 1.2 content type, which the client's text encoding expects on
                        ' the response.
                        context.Response.ContentType = "application/soap+xml; charset=utf-8"
                        context.Response.OutputStream.Write(body, 0, body.Length)
                        context.Response.Close()
                    Next
                End Sub)

            ' A second application domain is needed because a domain's configuration file is fixed
            ' when it is created; the same ApplicationBase lets it load this assembly and the
            ' program's.
            Dim domain As AppDomain = AppDomain.CreateDomain("ReferralNet", Nothing, New AppDomainSetup With {
                .ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = config})
            Try
                ' Search derives from MarshalByRefObject, so this proxy runs Find inside the new
                ' domain, where the endpoint setting applies.
                Dim search = CType(domain.CreateInstanceAndUnwrap(GetType(Search).Assembly.FullName, GetType(Search).FullName), Search)

                Dim people As DataTable = search.Find("jones")

                ' The SOAP action of the natural-person recipient search.
                Assert.Contains("urn:global-health:referralnet/FindRecipientNatural", requests(0))
                Assert.Contains(">jones</", requests(0))
                ' Single fails unless exactly one person came back.
                Dim person As DataRow = people.Rows.Cast(Of DataRow)().Single()
                ' These columns must exist even though the reply gives no Address, StatusMessage
                ' or middleName.
                For Each column As String In {"Status", "Address", "TelephoneNumber", "StatusMessage", "middleName"}
                    Assert.True(people.Columns.Contains(column), column)
                Next
                Assert.Equal({"urn:refnet:4711", "Amy", "Jones", "03 9555 0100"}, {person("id"), person("firstName"), person("lastName"), person("TelephoneNumber")})

                ' The second request gets the Failure reply; the RegistryError's codeContext must
                ' surface as the exception's message.
                Dim failure As Exception = Assert.ThrowsAny(Of Exception)(Sub() search.Find("nobody"))
                Assert.Equal("The Recipient 'nobody' could not be located.", failure.Message)
                Assert.True(service.Wait(10000))
            Finally
                ' Unloads the domain, then closes the listener and removes the temp config,
                ' whether the asserts passed or not.
                AppDomain.Unload(domain)
                listener.Close()
                File.Delete(config)
            End Try
        End Sub

        ''' <summary>The search as SecureIDSearchForm calls it, in the domain whose .config holds the endpoint.</summary>
        Public Class Search
            Inherits MarshalByRefObject

            Public Function Find(ByVal term As String) As DataTable
                ' Account "clinic" with password "secret" and the term passed in, the same call
                ' SecureIDSearchForm makes.
                Return New LORRORIA.HL7_ReferralNet().Search("clinic", "secret", term)
            End Function
        End Class

    End Class

End Namespace
