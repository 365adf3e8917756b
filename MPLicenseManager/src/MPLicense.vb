' Runs the application's licensing through the QLM license library. Construction checks the signed
' license file. The check methods then read the activation and computer keys from the registry,
' validate them, and fall back to trial registration or the activation form when validation fails.
' The registry values under the machine storage key are the shared state, and for subscriptions so
' are those under the current-user key. GetKeys must run before any check so the key fields match
' the registry, and each successful activation writes back through SetKeys or SetKeysCurrentUser.
' The caller owns the instance and should dispose it to release the wrapped license object.
Imports QlmLicenseLib
Imports DevExpress
Imports DevExpress.XtraEditors
Public Class MPLicense
    Implements IDisposable
    Private _isSubscription As Boolean
    ''' <summary>
    ''' Filled only by MaintenancePlanOK with the renewal date the license server returns, so it
    ''' keeps its default value until that method has reached the server.
    ''' </summary>
    Public _maintenancePlanDate As Date
    Private _actkey As String
    Private _compkey As String
    Private _existingTrialKey As String
    ''' <summary>
    ''' Holds the key the server issued in Activate_GetTrialKey. SetKeys compares the stored
    ''' activation key against it to decide whether to also record the key as a trial.
    ''' </summary>
    Dim trialActivationKey As String = ""
    Dim lic As QlmLicense
    Dim licenseInfo As ILicenseInfo
    Dim _showUI As Boolean
    Dim disposedValue As Boolean    'To detect redundant calls
    ''' <summary>
    ''' Set by ActivateTrial when a trial key is already recorded on this machine and has not timed
    ''' out, so callers can tell that case apart from a plain failure.
    ''' </summary>
    Public lPreviousTrialDetected As Boolean = False
    ''' <summary>
    ''' ShowUI controls only the tamper and validation message boxes; the activation, trial and
    ''' release paths show their own messages regardless of it.
    ''' </summary>
    Public Sub New(ByVal ShowUI As Boolean)
        _showUI = ShowUI
        SetLicense()
    End Sub
    ''' <summary>
    ''' Builds a fresh license object and configures product identity and keys before validating the
    ''' license file; the proxy must be applied before any server call. Returns -1 when the file
    ''' fails its signature check and 0 otherwise.
    ''' </summary>
    Private Function SetLicense() As Integer
        lic = New QlmLicense
        licenseInfo = New LicenseInfo()

        SetProxyServer()

        lic.DefineProduct(3, "vellaLix", 2, 0, "<ProductEncryptionKey>", "{7C6CB541-3EE5-4B22-A503-5F9C3ED5B6AD}")

        'Sets the public key required to check the signature on the .lic file supplied by the manufacturer
        lic.PublicKey = "U3EmVuRFHg8wVw=="

        'Defines the key used in secure comms with the license server
        lic.CommunicationEncryptionKey = "<CommunicationEncryptionKey>"

        lic.LimitTerminalServerInstances = True

        'Validate the license file using the public key '
        Dim message As String = ""
        'If license file has been tampered  
        If Not (lic.ValidateFile(message)) Then
            If _showUI Then
                XtraMessageBox.Show(String.Format("License file has been tampered - vellaLix will close{0}{1}", vbCrLf, message), "Tamper detection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return -1

        End If
        Return 0
    End Function
    Private Sub SetProxyServer()
        ' The proxy settings are re-applied before each server request in the trial and release
        ' paths, so changes to the settings take effect without recreating the object.
        If My.Settings.UseProxyServer Then
            lic.UseProxyServer = True
            lic.ProxyDomain = My.Settings.Domain
            lic.ProxyPassword = My.Settings.Password
            lic.ProxyUser = My.Settings.Username
        Else
            lic.UseProxyServer = False
        End If

    End Sub
    ''' <summary>
    ''' Returns False without contacting the server whenever a trial key is already recorded, either
    ''' reporting expiry or flagging lPreviousTrialDetected. Only when no trial key exists does it
    ''' run the trial registration dialog.
    ''' </summary>
    Public Function ActivateTrial() As Boolean
        Try
            GetKeys()
            ' Registry.GetValue returns Nothing when the CLSID subkey does not exist at all, which
            ' is the case on a machine that never had a trial.
            If Not IsNothing(_existingTrialKey) Then
                Dim status As Int32
                status = lic.GetStatus()
                If IsTrue(status, LicStatusCodeEnum.LIC_FLAG_TIME_OUT) Then
                    XtraMessageBox.Show("This computer Trial has expired - please contact support@vendor.example to purchase or to request an extension of your trial", "Trial Expired", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    lPreviousTrialDetected = True
                    Return False
                End If
            End If
        Catch ex As Exception
            ' An exception while reading keys or status is shown and then falls through to trial
            ' registration rather than aborting.
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return SetEvalKey()
    End Function
    ''' <summary>
    ''' Clears the cached keys so stale values from an earlier call cannot satisfy the check. A
    ''' stored computer key goes straight to validation; without one the user is offered a trial,
    ''' and the keys are re-read because a successful trial activation writes them to the registry.
    ''' </summary>
    Public Function CheckLicense() As Boolean

        Dim ret As Boolean

        _actkey = ""
        _compkey = ""

        GetKeys()
        If _compkey <> "" Then
            'this is for a full license to come in
            ret = NormalStartup()
        Else
            'this is for trial to come in 

            If Not SetEvalKey() Then
                Return False
            End If
            GetKeys()
            If _compkey <> "" Then

                ret = NormalStartup()
            Else
                ret = False
            End If
        End If

        Return ret
    End Function
    ''' <summary>
    ''' A full license here means only that a computer key is stored; the key is not validated, and
    ''' ReleaseKeys empties it so a released machine reports False.
    ''' </summary>
    Public Function HasFullLicense() As Boolean
        _actkey = ""
        _compkey = ""
        GetKeys()
        Return Not (_compkey = "")

    End Function
    Public Function HasValidLicense() As Boolean
        GetKeys()
        Return ValidateLicense()
    End Function
    ''' <summary>
    ''' When validation fails, the activation form is shown, and an OK result counts as success
    ''' without validating the newly entered keys again in this call.
    ''' </summary>
    Private Function NormalStartup() As Boolean
        Dim ret As Boolean
        ret = ValidateLicense()
        If (Not ret) Then
            If (ProcessLicenseKey() = DialogResult.OK) Then ret = True
        End If
        Return ret
    End Function
    Public Function GetLicense() As String
        GetKeys()
        Return _actkey
    End Function
    ''' <summary>
    ''' Machine-wide values are read first. For subscriptions, any non-empty current-user value then
    ''' overrides them, because silent renewals write only to the current user.
    ''' </summary>
    Private Sub GetKeys()
        ' The Subscription value is stored as the string "True" by SetKeys and converted to
        ' Boolean on assignment; when it is absent the default False applies.
        IsSubscription = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Subscription", False)
        _existingTrialKey = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\CLSID\{7C6CB541-3EE5-4B22-A503-5F9C3ED5B6AD}\MP", "Act", "")
        _actkey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Act", "")
        _compkey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Comp", "")
        If IsSubscription Then
            GetKeysCurrentUser()
        End If


    End Sub
    ''' <summary>
    ''' Activation keys are stored without dashes, which is why comparisons against the trial key
    ''' strip dashes from it.
    ''' </summary>
    Private Sub SetKeys()
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Act", _actkey)
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Comp", _compkey)

        ' Recording the trial key under the CLSID path is what later lets ActivateTrial,
        ' ReleaseLicense and the maintenance checks recognise this machine as having used a trial.
        If _actkey = trialActivationKey.Replace("-", "") Then
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\CLSID\{7C6CB541-3EE5-4B22-A503-5F9C3ED5B6AD}\MP", "Act", _actkey)

        End If

        ' Keys starting with "A" always clear the subscription flag. Any other key makes a server
        ' lookup, and the flag is written only if the server marks it as a subscription; otherwise
        ' an existing flag is left unchanged.
        If _actkey.ToUpper.StartsWith("A") Then
            Using storageKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\symeLin\vellaLix\Storage", True)
                If storageKey IsNot Nothing Then
                    storageKey.DeleteValue("Subscription", False)
                End If
            End Using
        Else
            If IsSubscriptionKey() Then
                My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Subscription", "True")
            End If

        End If

    End Sub
    ''' <summary>
    ''' Each value overrides only when non-empty, so a user with just an activation key stored keeps
    ''' the machine-wide computer key.
    ''' </summary>
    Private Sub GetKeysCurrentUser()
        Dim actKeyTest As String

        actKeyTest = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix\Storage", "Act", "")

        Dim compKeyTest As String

        compKeyTest = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix\Storage", "Comp", "")

        If Not String.IsNullOrEmpty(actKeyTest) Then
            _actkey = actKeyTest
        End If

        If Not String.IsNullOrEmpty(compKeyTest) Then
            _compkey = compKeyTest
        End If


    End Sub
    Private Sub SetKeysCurrentUser()
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix\Storage", "Act", _actkey)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix\Storage", "Comp", _compkey)
    End Sub
    ''' <summary>
    ''' Clears only the computer key; the activation key stays stored, so GetLicense still returns
    ''' it after a release while HasFullLicense returns False.
    ''' </summary>
    Private Shared Sub ReleaseKeys()
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix\Storage", "Comp", String.Empty)
    End Sub

    ''' <summary>
    ''' ValidateLicenseEx must run before GetStatus because the status flags describe the most
    ''' recent validation. Its returned text is kept only to show the user on hard failures.
    ''' </summary>
    Private Function ValidateLicense() As Boolean
        Dim ret As Boolean

        ret = False
        Try
            Dim huh As String = lic.ValidateLicenseEx(_compkey, My.Computer.Name)


            Dim status As Int32
            status = lic.GetStatus()

            ' Any of these flags ends validation with False before time limits are considered.
            If IsTrue(status, LicStatusCodeEnum.LIC_FLAG_NOLICENSE) Or IsTrue(status, LicStatusCodeEnum.LIC_FLAG_CORRUPT) _
                Or IsTrue(status, LicStatusCodeEnum.LIC_FLAG_TERMINAL) Or IsTrue(status, LicStatusCodeEnum.LIC_FLAG_SERIAL) Or IsTrue(status, LicStatusCodeEnum.LIC_FLAG_CONCURRENT) Then
                If _showUI Then
                    XtraMessageBox.Show(String.Format("License system returned the following message{0}{0}{1}{0}{0}Please contact support@vendor-net.example", vbCrLf, huh), "License system", MessageBoxButtons.OK, MessageBoxIcon.Error)

                End If
                Return False
            End If
            ' For time-limited licenses, DaysLeft drives both renewal and the evaluation prompt.
            ' Only a license flagged full without a time limit reaches the last branch; any other
            ' status leaves the result False.
            If (IsTrue(status, LicStatusCodeEnum.LIC_FLAG_TIME_LIMITED)) Then
                Dim day As Integer = lic.DaysLeft
                If (IsTrue(status, LicStatusCodeEnum.LIC_FLAG_TIME_OUT)) Then
                    'Expired	
                    If IsSubscription AndAlso SubscriptionExpiryDate() > Now Then
                        'do silent activation
                        ret = ActivateProduct_Silent()
                    Else
                        day = -1
                        ret = False
                    End If
                Else
                    ' Example: DaysLeft 5 with the subscription ending 30 days from now renews
                    ' silently and still returns True. With the subscription ending in 3 days, no
                    ' renewal is attempted.
                    If IsSubscription AndAlso day < 7 AndAlso SubscriptionExpiryDate() > DateAdd(DateInterval.Day, 7, Now) Then
                        'activates monthly subscriptions 7 days early
                        ActivateProduct_Silent()
                    End If

                    ret = True
                End If
                ' For non-subscriptions the evaluation form appears when fewer than 32 or more
                ' than 130 days remain. With 20 days left it shows; with 60 it does not; an
                ' expired trial passes -1 and always shows.
                If (IsSubscription = False And (day < 32 Or day > 130)) Then
                    Using eval As New EvalForm(day)
                        Select Case eval.ShowDialog()
                            ' Cancel or any unlisted result returns False at once; Yes and No both
                            ' set the result to True.
                            Case Windows.Forms.DialogResult.Cancel
                                Return False
                            Case Windows.Forms.DialogResult.Yes
                                ret = True
                            Case Windows.Forms.DialogResult.No
                                ret = True
                            Case Else
                                Return False
                        End Select
                    End Using
                End If
            ElseIf IsTrue(status, LicStatusCodeEnum.LIC_FLAG_FULL) Then
                ret = True
            End If
        Catch ex As Exception
            ' Any exception, including from the server lookups for subscription expiry, makes the
            ' method return False.
            If _showUI Then
                XtraMessageBox.Show(String.Format("Exception: {0} Possibly IsLicense50.dll is missing.", ex.Message), "Validate License", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Queries the license server for the record of the current activation key and reads its first
    ''' row. Single quotes are doubled so the key cannot break the filter string. A response with no
    ''' table or row makes the indexing throw.
    ''' </summary>
    Private Function SubscriptionExpiryDate() As Date
        Dim strResponse As String
        Dim strMessage As String = String.Empty
        Dim objValue As Object
        strResponse = ""
        lic.GetDataSet(My.Settings.LicenseServerUrl, String.Format("ActivationKey='{0}'", Replace(_actkey, "'", "''")), strResponse, strMessage)
        Dim ds As DataSet
        Dim strRdr As New System.IO.StringReader(strResponse)
        ds = New DataSet
        ds.ReadXml(strRdr)
        objValue = ds.Tables(0).Rows(0).Item("SubscriptionExpiryDate")
        ' A null expiry is treated as a far-future date, so such subscriptions always compare as
        ' still active.
        If IsDBNull(objValue) Then
            Return "01/01/2100"
        End If
        Return CType(objValue, Date)

    End Function
    ''' <summary>
    ''' Besides returning the answer, this sets IsSubscription, so the flag reflects the server's
    ''' affiliate value of "Subs" from then on.
    ''' </summary>
    Private Function IsSubscriptionKey() As Boolean
        Dim strMessage As String = String.Empty
        Dim strResponse As String
        strResponse = ""
        lic.GetDataSet(My.Settings.LicenseServerUrl, String.Format("ActivationKey='{0}'", Replace(_actkey, "'", "''")), strResponse, strMessage)
        Dim ds As DataSet
        Dim strRdr As New System.IO.StringReader(strResponse)
        ds = New DataSet
        ds.ReadXml(strRdr)
        Me.IsSubscription = (CStr(ds.Tables(0).Rows(0).Item("AffiliateID")) = "Subs")
        Return Me.IsSubscription
    End Function

    ''' <summary>
    ''' Returns True when all bits of one argument lie within the other. Example: status 6 with flag
    ''' 2 gives 6 And 2 = 2, which equals the flag, so it is True; status 4 with flag 2 gives 0,
    ''' matching neither, so it is False.
    ''' </summary>
    Private Shared Function IsTrue(ByVal nVal1 As Int32, ByVal nVal2 As Int32) As Boolean
        If (nVal1 And nVal2) = nVal1 Or (nVal1 And nVal2) = nVal2 Then
            Return True
        End If
        Return False
    End Function

    Public Property IsSubscription() As Boolean
        Get
            Return _isSubscription
        End Get
        Set(ByVal value As Boolean)
            _isSubscription = value
        End Set
    End Property

    ''' <summary>
    ''' Releases the license object only on an explicit Dispose, and marks the instance disposed
    ''' either way so a second call does nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.lic.Dispose()
            End If

        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The trial form must close with OK before any server request is made. The subscription step
    ''' of the form runs only after the server confirms activation.
    ''' </summary>
    Private Function SetEvalKey() As Boolean
        Dim mpta As New MPTrialActivate()
        mpta.StartPosition = FormStartPosition.CenterScreen
        mpta.TopMost = True

        Dim dr As DialogResult = mpta.ShowDialog()
        If dr <> DialogResult.OK Then
            Return False
        End If
        If (Activate_GetTrialKey()) Then
            Dim bRet As Boolean
            bRet = ActivateProduct(trialActivationKey, String.Format("{0} {1}", mpta.FirstName, mpta.LastName), mpta.EmailAddress, mpta.Phone, mpta.FoundVia)
            If bRet Then
                mpta.ProcessMailChimpSubscribes()
            End If
            Return bRet
        End If
        Return False
    End Function
    ''' <summary>
    ''' Requests a new trial activation key from the license server. Any exception is shown and
    ''' parsing continues with the empty response, which then fails and reports the parse message.
    ''' </summary>
    Private Function Activate_GetTrialKey() As Boolean
        Dim strMessage As String
        SetProxyServer()
        Dim response As String = ""
        Try
            lic.CreateActivationKeyWithExpiryDate(My.Settings.LicenseServerUrl, "", 0, 1, False, "5.0.0", "", "", "Trial", Nothing, 31, response)

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        strMessage = ""
        If (lic.ParseResults(response, licenseInfo, strMessage)) Then


            trialActivationKey = licenseInfo.ActivationKey

            Return True

        End If
        MsgBox(String.Format("Activation Key Retrieval failed:{0}{1}", vbCrLf, strMessage))
        Return False
    End Function
    ''' <summary>
    ''' Auto suppresses every message box so the method can run unattended. Trial keys are never
    ''' released, and the local computer key is cleared only after the server confirms the release.
    ''' </summary>
    Public Sub ReleaseLicense(ByVal Auto As Boolean)
        GetKeys()
        ' GetKeys can leave the trial key as Nothing when its registry path is absent, which would
        ' otherwise fail on Replace.
        If IsNothing(_existingTrialKey) Then _existingTrialKey = ""
        Dim compare As String = _existingTrialKey.Replace("-", "")
        If _actkey = compare Then
            If Not Auto Then
                XtraMessageBox.Show("Cannot deactivate a Trial Key", "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If
        Dim response As String
        Dim msg As String
        response = String.Empty
        msg = String.Empty
        SetProxyServer()
        lic.ReleaseLicense(My.Settings.LicenseServerUrl, _actkey, My.Computer.Name, response)
        If (lic.ParseResults(response, licenseInfo, msg)) Then
            ReleaseKeys()
            If Not Auto Then
                XtraMessageBox.Show("Deactivation successful", "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            If Not Auto Then
                XtraMessageBox.Show(String.Format("Deactivation failed{0}Message returned = {1}", vbCrLf, msg), "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    Private Shared Function ProcessLicenseKey() As DialogResult

        Dim mpla As New MPLicenseActivate()

        Dim dr As DialogResult = mpla.ShowDialog()

        Return dr
    End Function

    Private Shared Function GetCountry() As String
        Return My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix", "Country", "Unknown")

    End Function
    Private Shared Function GetPracticeType() As String
        Return My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\symeLin\vellaLix", "PracticeType", "Unknown")

    End Function

    ''' <summary>
    ''' With internet activation and a non-empty name, the user is registered with the server first,
    ''' and a failed registration stops activation. Manual activation skips registration and relies
    ''' on the supplied computer key.
    ''' </summary>
    Public Function ActivateProduct(ByVal ActiVationKey As String, ByVal FullName As String, ByVal Email As String, ByVal Phone As String, ByVal FoundVia As String, Optional ByVal InternetActivation As Boolean = True, Optional ByVal ComputerKey As String = "") As Boolean
        Dim response As String = String.Empty
        Dim message As String = String.Empty
        Dim strCountry As String = GetCountry()
        If InternetActivation Then
            If Not String.IsNullOrEmpty(FullName) Then
                If Not Activate_AddUser(FullName, Email, Phone, response, message, strCountry, FoundVia) Then Return False
            End If
        End If

        Return Activate_Product(ActiVationKey, Email, response, message, InternetActivation, ComputerKey)
    End Function
    ''' <summary>
    ''' The function's own name holds the result and starts False, so any path that does not set it,
    ''' including exceptions, reports failure.
    ''' </summary>
    Private Function Activate_Product(ByVal ActiVationKey As String, ByVal Email As String, ByVal response As String, ByVal message As String, _
                                      ByVal internetActivation As Boolean, ByVal ComputerKey As String) As Boolean
        Dim ret As Boolean = True
        Activate_Product = False
        Try
            If Not internetActivation Then
                'do a manual activation ie er give it the key s
                If ComputerKey.Length > 0 Then
                    _actkey = ActiVationKey.Replace("-", "")
                    _actkey = _actkey.Replace(" ", "")
                    _compkey = ComputerKey.Replace("-", "")
                    _compkey = _compkey.Replace(" ", "")
                    SetKeys()
                    XtraMessageBox.Show(String.Format("Activation of key {0} succeeded.", ActiVationKey), "Activation Result")
                    Activate_Product = True
                Else
                    MsgBox(String.Format("Manual Activation - Activate Product failed: No Computer Key Provided{0}{1}", vbCrLf, message))
                End If
            Else
                If internetActivation = ret Then
                    ' The machine name is sent as both computer identifiers, and the server
                    ' response supplies the computer key that SetKeys then stores.
                    lic.ActivateLicenseForUser(My.Settings.LicenseServerUrl, ActiVationKey, Email, My.Computer.Name, My.Computer.Name, "5.0.0", Screen.PrimaryScreen.Bounds.ToString, "", response)
                    If (lic.ParseResults(response, licenseInfo, message)) Then
                        _actkey = ActiVationKey.Replace("-", "")
                        _compkey = licenseInfo.ComputerKey
                        SetKeys()
                        XtraMessageBox.Show(message, "Activation Result")
                        Activate_Product = True
                    Else
                        MsgBox(String.Format("Activation - Activate Product failed:{0}{1}", vbCrLf, message))
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error activating license:{0}{1}", vbCrLf, ex.Message), "vellaLix Activation", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Renews using the already stored activation key and writes the new computer key only to the
    ''' current-user hive; GetKeys reads that hive first for subscriptions.
    ''' </summary>
    Private Function ActivateProduct_Silent() As Boolean
        Dim response As String = String.Empty
        Dim ret As Boolean = False
        Dim message As String = String.Empty
        lic.ActivateLicenseForUser(My.Settings.LicenseServerUrl, _actkey, "", My.Computer.Name, My.Computer.Name, "5.0.0", "", "", response)
        If (lic.ParseResults(response, licenseInfo, message)) Then
            _compkey = licenseInfo.ComputerKey
            SetKeysCurrentUser()
            ret = True
        Else
            MsgBox(message)
        End If
        Return ret
    End Function
    Private Function Activate_AddUser(ByVal FullName As String, ByVal Email As String, ByVal Phone As String, ByVal response As String, ByVal message As String, ByVal strCountry As String, ByVal FoundVia As String) As Boolean
        Activate_AddUser = False
        Try
            ' The practice type read from the registry and the screen bounds are sent together in
            ' one field alongside the country.
            lic.AddUser(My.Settings.LicenseServerUrl, FullName, Email, Phone, "", "", "", "", "", "", "", "", strCountry, String.Format("{0} - Module {1}", Screen.PrimaryScreen.Bounds, GetPracticeType), FoundVia, True, response)

            Activate_AddUser = lic.ParseResults(response, licenseInfo, message)
            If Not Activate_AddUser Then
                MsgBox(String.Format("Activation - Add user failed:{0}{1}", vbCrLf, message))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error adding user:{0}{1}", vbCrLf, ex.Message), "vellaLix Activation", MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Function
    ''' <summary>
    ''' A trial key always passes. A subscription key starting with "b" passes while its
    ''' subscription is unexpired. Everything else depends on the renewal date from the server, and
    ''' a failure shows the expiry message.
    ''' </summary>
    Public Function MaintenancePlanOK() As Boolean

        GetKeys()
        If IsNothing(_existingTrialKey) Then _existingTrialKey = ""
        ' The stored key is already dash-free, so only the trial key needs dashes stripped before
        ' the case-insensitive comparison.
        If _actkey.ToLower() = _existingTrialKey.Replace("-", "").ToLower() Then
            Return True
        End If

        If _actkey.ToLower.StartsWith("b") AndAlso IsSubscription AndAlso SubscriptionExpiryDate() > Now Then
            Return True
        End If

        Dim today As DateTime = DateTime.Now()

        _maintenancePlanDate = lic.GetMaintenancePlanRenewalDate(My.Settings.LicenseServerUrl, _actkey)

        If _maintenancePlanDate > today Then
            Return True
        End If
        XtraMessageBox.Show(String.Format("Your Software Assurance expired on {0}{1}Remote Support is not available when your Software Assurance has expired{1}If you believe this message is in error, please email or phone us for assistance{1}e: support@vendor.example{1}Australia: 1300 555 010{1}NZ: 09 555 0100", Format(_maintenancePlanDate, "dd/MM/yyyy"), vbCrLf), "Software Assurance Expired", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function
    ''' <summary>
    ''' Unlike MaintenancePlanOK, an empty activation key also allows upgrading, and the renewal
    ''' date is kept in a local variable instead of the public field.
    ''' </summary>
    Public Function OKToUpgrade() As Boolean

        GetKeys()
        If IsNothing(_existingTrialKey) Then _existingTrialKey = ""
        If IsNothing(_actkey) Then _actkey = ""
        If _actkey.Replace("-", "").ToLower() = _existingTrialKey.Replace("-", "").ToLower() OrElse _actkey = "" Then
            Return True
        End If

        Dim today As DateTime = DateTime.Now()
        Dim maintenancePlanDate As DateTime
        maintenancePlanDate = lic.GetMaintenancePlanRenewalDate(My.Settings.LicenseServerUrl, _actkey)

        If maintenancePlanDate > today Then
            Return True
        End If
        XtraMessageBox.Show(String.Format("Your Software Assurance expired on {0}{1}Upgrades are not available when your Software Assurance has expired{1}If you believe this message is in error, please email or phone us for assistance{1}e: support@vendor-net.example{1}Australia: 1300 555 010{1}NZ: 09 555 0100", Format(maintenancePlanDate, "dd/MM/yyyy"), vbCrLf), "Software Assurance Expired", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function
    ''' <summary>
    ''' Returns the server's raw response for the currently cached activation key, so GetKeys or a
    ''' check method should have run first.
    ''' </summary>
    Public Function LicenseData() As String
        Dim response As String = ""
        lic.GetUserData(My.Settings.LicenseServerUrl, _actkey, response)
        Return response
    End Function

    Public ReadOnly Property AKey() As String
        Get
            Return _actkey
        End Get
    End Property
End Class
