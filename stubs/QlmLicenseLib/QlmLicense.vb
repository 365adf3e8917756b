' Stand-in for the QLM licence client (QlmLicenseLib): a licence server that always refuses.
' No key is made or accepted: every validation ends with LIC_FLAG_NOLICENSE, every server request
' (activation, trial key, user registration, release) answers with a refusal that ParseResults reports as
' a failure, the licence records' query fails as a refused web request, and no maintenance plan is ever
' current. Nothing is sent anywhere.

Namespace QlmLicenseLib
    Public Class QlmLicense
        Implements IDisposable

        Private Const Refusal As String = "The licence server refused the request."

        Private _status As Integer = LicStatusCodeEnum.LIC_FLAG_NOLICENSE

        Public Property PublicKey As String = ""
        Public Property CommunicationEncryptionKey As String = ""
        Public Property LimitTerminalServerInstances As Boolean
        Public Property UseProxyServer As Boolean
        Public Property ProxyDomain As String = ""
        Public Property ProxyUser As String = ""
        Public Property ProxyPassword As String = ""

        Public Sub DefineProduct(ByVal productID As Integer, ByVal productName As String, ByVal majorVersion As Integer, ByVal minorVersion As Integer, ByVal encryptionKey As String, ByVal productGuid As String)
        End Sub

        ' There is no signed licence file here, so there is nothing that could have been tampered with.
        Public Function ValidateFile(ByRef message As String) As Boolean
            message = ""
            Return True
        End Function

        Public Function ValidateLicenseEx(ByVal computerKey As String, ByVal computerID As String) As String
            _status = LicStatusCodeEnum.LIC_FLAG_NOLICENSE
            Return Refusal
        End Function

        Public Function GetStatus() As Integer
            Return _status
        End Function

        Public ReadOnly Property DaysLeft As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub CreateActivationKeyWithExpiryDate(ByVal webServiceUrl As String, ByVal email As String, ByVal features As Integer, ByVal numberOfLicenses As Integer, ByVal useMultipleActivationsKey As Boolean, ByVal version As String, ByVal userData As String, ByVal affiliateID As String, ByVal productKind As String, ByVal expiryDate As Object, ByVal expiryDuration As Integer, ByRef response As String)
            response = Refusal
        End Sub

        Public Sub ActivateLicenseForUser(ByVal webServiceUrl As String, ByVal activationKey As String, ByVal email As String, ByVal computerKey As String, ByVal computerName As String, ByVal version As String, ByVal userData As String, ByVal affiliateID As String, ByRef response As String)
            response = Refusal
        End Sub

        Public Sub AddUser(ByVal webServiceUrl As String, ByVal fullName As String, ByVal email As String, ByVal phone As String, ByVal fax As String, ByVal mobile As String, ByVal company As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal country As String, ByVal notes As String, ByVal foundVia As String, ByVal receiveNewsletter As Boolean, ByRef response As String)
            response = Refusal
        End Sub

        Public Sub ReleaseLicense(ByVal webServiceUrl As String, ByVal activationKey As String, ByVal computerID As String, ByRef response As String)
            response = Refusal
        End Sub

        ' The licence records' query has no answer to read: the server refuses it as a web service refuses a call.
        Public Sub GetDataSet(ByVal webServiceUrl As String, ByVal filter As String, ByRef response As String, ByRef message As String)
            Throw New System.Net.WebException(Refusal, System.Net.WebExceptionStatus.ProtocolError)
        End Sub

        Public Sub GetUserData(ByVal webServiceUrl As String, ByVal activationKey As String, ByRef response As String)
            response = Refusal
        End Sub

        Public Function GetMaintenancePlanRenewalDate(ByVal webServiceUrl As String, ByVal activationKey As String) As DateTime
            Return DateTime.MinValue
        End Function

        ' Every answer is a refusal: no licence information comes back.
        Public Function ParseResults(ByVal response As String, ByRef licenseInfo As ILicenseInfo, ByRef message As String) As Boolean
            message = response
            Return False
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
