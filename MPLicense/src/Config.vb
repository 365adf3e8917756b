' Central configuration and data-access helper. It reads settings from the registry, where a
' per-user value overrides an application-level one, and from the application's .config file, and
' it decrypts stored credentials with TripleDES. It builds connection strings and unopened
' commands for either a SQL Server database (network mode) or a SQL Server CE file (solo mode),
' and it runs option, version, appointment and schema statements against them. Control runs from
' the registry readers, through the credential and name getters, into the connection-string
' builders and then getDBCommand or getNetworkDBCommand. Each query method opens its own
' connection around the statements it runs. Shared state is limited to the key fragments set by
' the shared constructor and the two lazily cached registry root paths.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading
Imports System.Configuration
Imports Deklarit.Configuration

''' <summary>
''' All methods and properties except ConnectionString are Shared; an instance is needed only to
''' read ConnectionString through IConfigurationProvider.
''' </summary>
Public Class Config
    Implements IConfigurationProvider

    ''' <summary>
    ''' Set once in the shared constructor; k1 is passed through US to form the cipher pass phrase,
    ''' and getK hands out the others by number.
    ''' </summary>
    Private Shared ReadOnly k1 As String
    Private Shared ReadOnly k2 As String
    Private Shared ReadOnly k3 As String
    Private Shared ReadOnly k4 As String
    Private Shared ReadOnly k5 As String
    Private Shared ReadOnly k6 As String
    Private Shared ReadOnly k7 As String
    Private Shared ReadOnly k8 As String
    Private Shared ReadOnly k9 As String
    Private Shared ReadOnly k10 As String
    Public Shared ReadOnly EFTPOS_IDENTIFIER_GUID As String
    ''' <summary>
    ''' Backing fields for RegistryBase_User and RegistryBase_App. One starts as String.Empty and
    ''' the other as Nothing, and both getters treat these alike through IsNullOrEmpty.
    ''' </summary>
    Private Shared m_RegistryBase_User As String = String.Empty
    Private Shared m_RegistryBase_App As String

    ''' <summary>
    ''' Runs once, before the first use of any Shared member; ReadOnly Shared fields can be assigned
    ''' only here.
    ''' </summary>
    Shared Sub New()
        k1 = "<KEY_PART_1>"
        k2 = "<KEY_PART_2>"
        k3 = "<KEY_PART_3>"
        k4 = "<KEY_PART_4>"
        k5 = "<KEY_PART_5>"
        k6 = "<KEY_PART_6>"
        k7 = "<KEY_PART_7>"
        k8 = "<KEY_PART_8>"
        k9 = "<KEY_PART_9>"
        k10 = "<KEY_PART_10>"
        EFTPOS_IDENTIFIER_GUID = "<EFTPOS_IDENTIFIER_GUID>"
    End Sub

    ''' <summary>
    ''' Returns Base64 text of the TripleDES-ECB ciphertext of toEncrypt's UTF-8 bytes, keyed from
    ''' US(k1). Decrypt must be given the same useHashing value to recover the text. The key is
    ''' fixed and ECB uses no IV, so equal inputs always give equal output: encrypting one string
    ''' twice yields the same Base64 text.
    ''' </summary>
    Public Shared Function Encrypt(ByVal toEncrypt As String, ByVal useHashing As Boolean) As String
        Dim keyArray() As Byte
        Dim key As String = US(k1)
        Dim toEncryptArray() As Byte = UTF8Encoding.UTF8.GetBytes(toEncrypt)

        ' Step 1. We hash the pass phrase using MD5
        ' We use the MD5 hash generator as the result is a 128 bit byte array
        ' which is a valid length for the TripleDES encoder we use below
        If useHashing Then
            ' MD5 always gives 16 bytes, which TripleDES accepts as a two-key key, so the pass
            ' phrase length does not matter on this path.
            Dim hashmd5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            hashmd5.Clear()
        Else
            ' Step 2. Otherwise, the pass phrase is already in a byte array 
            keyArray = UTF8Encoding.UTF8.GetBytes(key)
        End If

        Using tdes As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()
            ' On the unhashed path, the Key setter throws a CryptographicException unless the pass
            ' phrase's UTF-8 bytes are a valid TripleDES key size of 16 or 24 bytes.
            tdes.Key = keyArray
            tdes.Mode = CipherMode.ECB
            ' PKCS7 pads to whole 8-byte blocks and adds a full block when the input is already
            ' aligned. A 5-byte input gives 8 bytes of ciphertext (12 Base64 characters), and an
            ' 8-byte input gives 16 bytes (24 characters).
            tdes.Padding = PaddingMode.PKCS7

            Dim cTransform As ICryptoTransform = tdes.CreateEncryptor()
            ' TransformFinalBlock processes the whole message, padding included, in one call, so
            ' no CryptoStream is needed.
            Dim resultArray() As Byte = cTransform.TransformFinalBlock(toEncryptArray, 0, toEncryptArray.Length)
            tdes.Clear()

            ' Write out the resulting array as a Base64 string
            Return Convert.ToBase64String(resultArray, 0, resultArray.Length)
        End Using
    End Function

    ''' <summary>
    ''' Reverses Encrypt: Base64 to bytes, TripleDES-ECB decryption with the same derived key, then
    ''' UTF-8 text. Text that is not Base64 throws a FormatException, and a wrong key or a
    ''' mismatched useHashing normally fails the padding check with a CryptographicException. The
    ''' password and username getters below catch these and fall back to defaults.
    ''' </summary>
    Public Shared Function Decrypt(ByVal cipherString As String, ByVal useHashing As Boolean) As String
        Dim keyArray() As Byte
        Dim key As String = US(k1)

        ' Convert the Base64 string back to an array of bytes
        Dim toDecryptArray() As Byte = Convert.FromBase64String(cipherString)

        ' Step 1. We hash the pass phrase using MD5
        ' We use the MD5 hash generator as the result is a 128 bit byte array
        ' which is a valid length for the TripleDES encoder we use below
        If useHashing Then
            Dim hashmd5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
            keyArray = hashmd5.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            hashmd5.Clear()
        Else
            ' Step 2. Otherwise, the pass phrase is already in a byte array
            keyArray = UTF8Encoding.UTF8.GetBytes(key)
        End If

        Using tdes As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()
            tdes.Key = keyArray
            tdes.Mode = CipherMode.ECB
            tdes.Padding = PaddingMode.PKCS7

            Dim cTransform As ICryptoTransform = tdes.CreateDecryptor()
            Dim resultArray() As Byte = cTransform.TransformFinalBlock(toDecryptArray, 0, toDecryptArray.Length)
            tdes.Clear()

            ' If a wrong key happens to pass the padding check, GetString does not throw; it maps
            ' invalid UTF-8 sequences to replacement characters.
            Return UTF8Encoding.UTF8.GetString(resultArray)
        End Using
    End Function

    ''' <summary>
    ''' OAuth client credentials for the Google API, returned as fixed literals.
    ''' </summary>
    Public Shared Function getGoogleClientID() As String
        Return "<GOOGLE_CLIENT_ID>"
    End Function
    Public Shared Function getGoogleClientSecret() As String
        Return "<GOOGLE_CLIENT_SECRET>"
    End Function

    ''' <summary>
    ''' The out-of-band redirect value, for which Google shows the authorization code to the user
    ''' instead of sending it to a local listener.
    ''' </summary>
    Public Shared Function getGoogleRedirectURI() As String
        Return "urn:ietf:wg:oauth:2.0:oob"
    End Function

    ''' <summary>
    ''' Reorders characters by taking the odd-length positions from the end backwards, then the
    ''' remaining positions backwards. For "abcdef", the first loop takes positions 6, 4, 2 (f, d,
    ''' b) and the second takes 5, 3, 1 (e, c, a), giving "fdbeca". For "abcde", the result is
    ''' "ecadb".
    ''' </summary>
    Public Shared Function OS(ByVal sInput As String) As String
        Dim result As String = ""
        Dim length As Integer = sInput.Length
        Dim i As Integer

        For i = length To 1 Step -2
            result = result & Mid(sInput, i, 1)
        Next
        For i = length - 1 To 1 Step -2
            result = result & Mid(sInput, i, 1)
        Next

        Return result
    End Function

    ''' <summary>
    ''' Inverse of OS: US(OS(s)) returns s. For "fdbeca" (length 6, half 3, remainder 0), each pass
    ''' appends position i+half and then i: i=3 gives "ab", i=2 gives "cd", i=1 gives "ef", so the
    ''' result is "abcdef".
    ''' </summary>
    Public Shared Function US(ByVal sInput As String) As String
        Dim result As String = ""
        Dim length As Integer = sInput.Length
        Dim remainder As Integer = length Mod 2
        Dim half As Integer = length \ 2

        For i As Integer = half + remainder To 1 Step -1
            If remainder = 0 Then
                result = result & Mid(sInput, i + half, 1)
            End If
            result = result & Mid(sInput, i, 1)
            ' For odd lengths the character at i comes first and the partner at i+half is skipped
            ' on the last pass. For "ecadb" (half 2): i=3 gives "ab", i=2 gives "cd", and i=1
            ' gives only "e", so the result is "abcde".
            If remainder = 1 And Not i = 1 Then
                result = result & Mid(sInput, i + half, 1)
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Network mode builds an XPO SQL Server string from the getLocal* server, user, password and
    ''' database values. Solo mode builds an XPO SQL CE string for the stored solo file path.
    ''' </summary>
    Public Shared Function GetXPOConn(ByVal networkVersion As Boolean) As String
        If networkVersion Then
            Return DevExpress.Xpo.DB.MSSqlConnectionProvider.GetConnectionString(getLocalSQLServer(), getLocalDBUsername(), getLocalDBPassword(), getLocalDBName())
        End If
        Return DevExpress.Xpo.DB.MSSqlCEConnectionProvider.GetConnectionString(getSoloDBFilePath(), "<DB_PASSWORD>") & ""
    End Function

    ''' <summary>
    ''' An empty path means the stored solo file path, which getSoloDBFilePath defaults and writes
    ''' into the settings section when the registry holds none.
    ''' </summary>
    Private Shared Function getSoloDBConnectionString(ByVal path As String) As String
        Dim result As String = Nothing
        Dim dbFilePath As String = path
        If dbFilePath = String.Empty Then
            dbFilePath = getSoloDBFilePath()
        End If
        Dim provider As String = US("")
        Dim password As String = US("")
        result = String.Format("", provider, dbFilePath, password)
        ' Its format is not in this file: the .config's connection string, for the solo database file.
        If result = String.Empty Then result = getConfiguredConnection("Data Source", dbFilePath)
        Return result
    End Function

    ''' <summary>
    ''' Takes the same inputs as the parameterless overload, plus the connect timeout passed from
    ''' canConnectToNetworkDatabase through getNetworkDBCommand(ConnectTimeout).
    ''' </summary>
    Private Shared Function getNetworkDBConnectionString(ByVal ConnectTimeout As Integer) As String
        Dim result As String = Nothing
        result = String.Format("", getNetworkSQLServer(), getNetworkDBName(), getNetworkDBUsername(), getNetworkDBPassword(), ConnectTimeout)
        Return result
    End Function

    ''' <summary>
    ''' Network mode returns the string built from the getLocal* values. The getNetwork* values
    ''' reach a connection only through getNetworkDBCommand and getUpdaterArguments does not use
    ''' them.
    ''' </summary>
    Private Shared Function getDBConnectionString(Optional ByVal path As String = "") As String
        If getIsNetworkVersion() Then
            Return getLocalDBConnectionString()
        End If
        Return getSoloDBConnectionString(path)
    End Function

    ''' <summary>
    ''' Returns a command whose connection is created but not opened; the caller must open, close
    ''' and dispose it.
    ''' </summary>
    Public Shared Function getAdminCommandForLocalSQLServer() As SqlClient.SqlCommand
        Dim o As New SqlClient.SqlCommand
        Dim sql_con As SqlClient.SqlConnection
        sql_con = New SqlClient.SqlConnection

        sql_con.ConnectionString = getLocalSQLServerAdminConnectionString()
        o.Connection = sql_con
        Return o
    End Function

    ''' <summary>
    ''' The registry holds this value as Encrypt(..., True) output. No value, or any failure while
    ''' reading or decrypting (bad Base64, wrong key), yields the fixed default, so this getter does
    ''' not throw.
    ''' </summary>
    Private Shared Function getNetworkDBPassword() As String
        Dim result As String
        Try
            result = GetRegistryValue(gk_DatabasePassword)
            If String.IsNullOrEmpty(result) Then
                result = "<DB_PASSWORD>"
            Else
                result = Decrypt(result, True)
            End If
        Catch ex As Exception
            result = "<DB_PASSWORD>"
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Same read, decrypt and fall-back pattern as getNetworkDBPassword, applied to the local
    ''' database password.
    ''' </summary>
    Private Shared Function getLocalDBPassword() As String
        Dim result As String
        Try
            result = GetRegistryValue("")
            If String.IsNullOrEmpty(result) Then
                result = "<DB_PASSWORD>"
            Else
                result = Decrypt(result, True)
            End If
        Catch ex As Exception
            result = "<DB_PASSWORD>"
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Stored encrypted and decrypted here, unlike getLocalDBUsername, which reads its value as
    ''' plain text. Any failure falls back to "sa".
    ''' </summary>
    Public Shared Function getNetworkDBUsername() As String
        Dim result As String
        Try
            result = GetRegistryValue(gk_DatabaseUsername)
            If String.IsNullOrEmpty(result) Then
                result = "sa"
            Else
                result = Decrypt(result, True)
            End If
        Catch ex As Exception
            result = "sa"
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Read lazily from the user settings section on first use, then cached in m_RegistryBase_User.
    ''' The setter replaces the cached path for every later registry read and write.
    ''' </summary>
    Public Shared Property RegistryBase_User() As String
        Get
            If String.IsNullOrEmpty(m_RegistryBase_User) Then
                m_RegistryBase_User = getUserConfigElementValue("")
                If String.IsNullOrEmpty(m_RegistryBase_User) Then
                    m_RegistryBase_User = ""
                End If
            End If
            Return m_RegistryBase_User
        End Get
        Set(ByVal value As String)
            m_RegistryBase_User = value
        End Set
    End Property

    ''' <summary>
    ''' Same lazy read-and-cache behaviour as RegistryBase_User, for the application-level registry
    ''' root.
    ''' </summary>
    Public Shared Property RegistryBase_App() As String
        Get
            If String.IsNullOrEmpty(m_RegistryBase_App) Then
                m_RegistryBase_App = getUserConfigElementValue("")
                If String.IsNullOrEmpty(m_RegistryBase_App) Then
                    m_RegistryBase_App = ""
                End If
            End If
            Return m_RegistryBase_App
        End Get
        Set(ByVal value As String)
            m_RegistryBase_App = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the text of one setting from the MPLicense.My.MySettings section. A missing setting
    ''' name makes Get return Nothing, and the resulting NullReferenceException gives "". The
    ''' section itself must exist, because only the element lookup is inside the Try.
    ''' </summary>
    Public Shared Function getUserConfigElementValue(ByVal ElementToGet As String) As String
        Dim o As SettingElementCollection
        o = CType(ConfigurationManager.GetSection("MPLicense.My.MySettings"), ClientSettingsSection).Settings

        Dim result As String
        Try
            result = DirectCast(o.Get(ElementToGet), System.Configuration.SettingElement).Value.ValueXml.InnerText
        Catch ex As Exception
            result = ""
        End Try

        Return result
    End Function
    ''' <summary>
    ''' CBool accepts "True"/"False" in any case, or numeric text where zero is False. Any other
    ''' text, including an empty result, throws an InvalidCastException.
    ''' </summary>
    Public Shared ReadOnly Property ComputerSyncs() As Boolean
        Get
            Return CBool(GetRegistryValue(gK_ComputerSyncs))
        End Get
    End Property
    Public Shared ReadOnly Property SyncTransport() As String
        Get
            Return GetRegistryValue(gk_UseFileSyncTransport)
        End Get
    End Property
    Public Shared ReadOnly Property LocalDocumentFolder() As String
        Get
            Return GetRegistryValue(gK_LocalDocumentStorage)
        End Get
    End Property
    Public Shared ReadOnly Property RemoteDocumentPath() As String
        Get
            Return GetRegistryValue(gK_RemoteDocumentStorage)
        End Get
    End Property
    Public Shared ReadOnly Property UserFiles() As String
        Get
            Return GetRegistryValue(gK_UserFiles)
        End Get
    End Property
    ''' <summary>
    ''' Falls back to getFirstStartValue for the same key when neither the user nor the application
    ''' registry root holds a value.
    ''' </summary>
    Public Shared Function GetRegistryValue(ByVal keyToRetrieve As String) As String
        Return GetRegistryValue(keyToRetrieve, getFirstStartValue(keyToRetrieve))
    End Function
    ''' <summary>
    ''' Checks the user root first, then the application root. Only a result of "" is replaced by
    ''' defaultValue.
    ''' </summary>
    Public Shared Function GetRegistryValue(ByVal keyToRetrieve As String, ByVal defaultValue As String) As String
        Dim result As String
        result = GetRegistryValue(RegistryBase_User, RegistryBase_App, keyToRetrieve, False)
        If result = "" Then result = defaultValue
        Return result
    End Function
    ''' <summary>
    ''' A value under registryUserSettings overrides the one under registryBase. With UserSetting
    ''' True, only the user root is consulted.
    ''' </summary>
    Public Shared Function GetRegistryValue(ByVal registryUserSettings As String, ByVal registryBase As String, ByVal keyToRetrieve As String, ByVal UserSetting As Boolean) As String
        Dim Result As String = String.Empty
        Try
            ' Registry.GetValue returns Nothing when the key path does not exist, so ToString
            ' throws and the Catch leaves Result empty. A missing value name returns the ""
            ' default directly. Both cases therefore read as empty.
            Result = My.Computer.Registry.GetValue(registryUserSettings, keyToRetrieve, "").ToString
        Catch ex As Exception
        End Try
        If UserSetting Then GoTo resultFound

        If Result.Equals(String.Empty) Then
            Try
                Result = My.Computer.Registry.GetValue(registryBase, keyToRetrieve, "").ToString
            Catch ex As Exception
            End Try
        End If

resultFound:
        Return Result

    End Function
    ''' <summary>
    ''' Writes against the cached user and application roots.
    ''' </summary>
    Public Shared Sub SetRegistryValue(ByVal keyToSet As String, ByVal ValueToSet As String, ByVal UserSetting As Boolean)
        SetRegistryValue(RegistryBase_User, RegistryBase_App, keyToSet, ValueToSet, UserSetting)
    End Sub

    ''' <summary>
    ''' Keeps user-level values only where they differ from the application-level value. When the
    ''' application root has no value yet, it is seeded with valueToSet. If the result then equals
    ''' valueToSet, the user override is deleted; otherwise the value is written under the user
    ''' root. For example, a first-ever set of "X" seeds the application root with "X" and leaves no
    ''' user value, and a later set of "Y" writes "Y" only for the user.
    ''' </summary>
    Public Shared Sub SetRegistryValue(ByVal registryUserSettings As String, ByVal registryBase As String, ByVal keyToSet As String, ByVal valueToSet As String, ByVal UpdateUserSettingOnly As Boolean)

        If UpdateUserSettingOnly = False Then
            If My.Computer.Registry.GetValue(registryBase, keyToSet, "").Equals("") Then
                Try
                    My.Computer.Registry.SetValue(registryBase, keyToSet, valueToSet)
                Catch ex As Exception
                End Try
            End If
        End If

        ' Matching the application value means reads would return the same thing without a user
        ' entry, so the user entry is removed and reads fall through to the base.
        If My.Computer.Registry.GetValue(registryBase, keyToSet, "").Equals(valueToSet) Then
            ' gK_ConnectionSettings skips the deletion, so an existing user value for it is left
            ' in place.
            If keyToSet.Equals(gK_ConnectionSettings) Then
                GoTo resultFound
            End If

            Dim x As String
            Dim rk As Microsoft.Win32.RegistryKey = Nothing
            Try
                ' Mid(..., 19) drops the first 18 characters, the length of "HKEY_CURRENT_USER\",
                ' so registryUserSettings must start with that root for OpenSubKey to find the
                ' key. If it does not, rk is Nothing and DeleteValue's exception is swallowed, as
                ' is the one for an absent value.
                x = Mid(registryUserSettings, 19)
                rk = My.Computer.Registry.CurrentUser.OpenSubKey(x, True)
                rk.DeleteValue(keyToSet)
            Catch ex As Exception
            Finally
                ' Runs on every path, including the swallowed failures, so the writable handle is
                ' not left open.
                If IsNothing(rk) = False Then rk.Close()
            End Try
        Else
            Try
                My.Computer.Registry.SetValue(registryUserSettings, keyToSet, valueToSet)
            Catch ex As Exception
            End Try
        End If
resultFound:

    End Sub

    ''' <summary>
    ''' Reads the stored server name and replaces an empty result with a fixed fallback; the other
    ''' server and database name getters below follow this read-then-default shape.
    ''' </summary>
    Public Shared Function getNetworkSQLServer() As String
        Dim result As String = GetRegistryValue("")
        If String.IsNullOrEmpty(result) Then
            result = ""
        End If
        Return result
    End Function

    Public Shared Function getLocalSQLServer() As String
        Dim result As String = GetRegistryValue("")
        If String.IsNullOrEmpty(result) Then
            result = ""
        End If
        Return result
    End Function

    ''' <summary>
    ''' With no stored name, the database defaults to "mplicense".
    ''' </summary>
    Public Shared Function getNetworkDBName() As String
        Dim result As String = GetRegistryValue("")
        If String.IsNullOrEmpty(result) Then
            result = "mplicense"
        End If
        Return result
    End Function

    Public Shared Function getLocalDBName() As String
        Dim result As String = GetRegistryValue("")
        If String.IsNullOrEmpty(result) Then
            result = "mplicense"
        End If
        Return result
    End Function

    ''' <summary>
    ''' Read as plain text with no decryption; an empty result or any exception falls back to "sa".
    ''' </summary>
    Public Shared Function getLocalDBUsername() As String
        Dim result As String
        Try
            result = GetRegistryValue("")
            If String.IsNullOrEmpty(result) Then
                result = "sa"
            End If
        Catch ex As Exception
            result = "sa"
        End Try
        Return result
    End Function

    Private Shared Function getLocalDBConnectionString() As String
        Dim result As String = Nothing
        result = String.Format("", getLocalSQLServer(), getLocalDBName(), getLocalDBUsername(), getLocalDBPassword())
        Return result
    End Function

    Private Shared Function getNetworkDBConnectionString() As String
        Dim result As String = Nothing
        result = String.Format("", getNetworkSQLServer(), getNetworkDBName(), getNetworkDBUsername(), getNetworkDBPassword())
        Return result
    End Function

    ''' <summary>
    ''' Tries a second registry entry when the first is empty. It uses a fixed administrator
    ''' credential rather than the stored username and password.
    ''' </summary>
    Private Shared Function getLocalSQLServerAdminConnectionString() As String
        Dim result As String = Nothing
        Dim server As String = GetRegistryValue("")
        If String.IsNullOrEmpty(server) Then
            server = GetRegistryValue("")
        End If
        result = String.Format("", server, "", "", "<DB_PASSWORD>")
        Return result
    End Function

    ''' <summary>
    ''' Returns an unopened command for the network server connection string; the caller opens,
    ''' closes and disposes it.
    ''' </summary>
    Public Shared Function getNetworkDBCommandForRestore() As SqlClient.SqlCommand
        Dim o As New SqlClient.SqlCommand
        Dim sql_con As SqlClient.SqlConnection
        sql_con = New SqlClient.SqlConnection

        sql_con.ConnectionString = getNetworkServerConnectionString()
        o.Connection = sql_con
        Return o
    End Function

    Private Shared Function getNetworkServerConnectionString() As String
        Dim result As String = Nothing
        Dim server As String = GetRegistryValue("")
        If String.IsNullOrEmpty(server) Then
            server = ""
        End If
        result = String.Format("", server, "", "", "<DB_PASSWORD>")
        Return result
    End Function

    ''' <summary>
    ''' Defaults to 2.3 when nothing is stored. CDbl parses with the current culture, so the stored
    ''' text must use that culture's decimal separator, and non-numeric text throws.
    ''' </summary>
    Public Shared Function GetSMSCreditRate() As Double
        Dim rate As String = GetRegistryValue("")
        If String.IsNullOrEmpty(rate) Then
            Return 2.3
        End If
        Return CDbl(rate)
    End Function

    Public Shared Function GetSMSCountry() As String
        Dim country As String = GetRegistryValue("")
        If String.IsNullOrEmpty(country) Then
            Return ""
        End If
        Select Case country
            Case ""
                Return ""
            Case ""
                Return ""
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The comparison is case-insensitive because the stored text is lowered first.
    ''' </summary>
    Public Shared Function IncludeInactiveClientsInClientList() As Boolean
        Return GetRegistryValue("").ToLower() = ""
    End Function

    ''' <summary>
    ''' When no path is stored, it builds the default under My Documents and writes it into the
    ''' in-memory settings section. Nothing here saves the .config file or the registry.
    ''' </summary>
    Public Shared Function getSoloDBFilePath() As String
        Dim dbFilePath As String = GetRegistryValue("")
        If dbFilePath = String.Empty Then
            dbFilePath = getDefaultSoloDBFilePath()
            setDBServerSolo(dbFilePath)
        End If
        Return dbFilePath
    End Function

    ''' <summary>
    ''' Changes the in-memory value of one element of the MPLicense.My.MySettings section. The
    ''' element must exist, because Get returns Nothing for an unknown name and the next line would
    ''' throw.
    ''' </summary>
    Public Shared Sub setDBServerSolo(ByVal _sqlceFilePath As String)
        Dim section As ClientSettingsSection
        Dim settings As SettingElementCollection
        Dim element As SettingElement

        section = CType(ConfigurationManager.GetSection("MPLicense.My.MySettings"), ClientSettingsSection)
        settings = section.Settings
        element = settings.Get("")
        element.Value.ValueXml.InnerText = _sqlceFilePath
    End Sub

    ''' <summary>
    ''' Returns True only if the connection opens and the query runs. Any failure, such as an
    ''' unreachable server, bad credentials or a missing CLIENTS table, gives False.
    ''' </summary>
    Public Shared Function canConnectToNetworkDatabase(Optional ByVal ConnectTimeout As Integer = 30) As Boolean
        Dim sql_cmd As SqlCommand = getNetworkDBCommand(ConnectTimeout)
        Try
            ' "1 = 0" returns no rows but still makes the server check the table and the login, so
            ' the probe moves no data.
            sql_cmd.CommandText = "Select * from CLIENTS where 1 = 0"
            Try
                sql_cmd.Connection.Open()
                sql_cmd.ExecuteNonQuery()
                Return True
            Catch ex As Exception
                Return False
            Finally
                ' Finally runs before either Return takes effect. Closing a SqlConnection that
                ' never opened does not throw, so this is fine on the failure path.
                sql_cmd.Connection.Close()
            End Try
        Finally
            If sql_cmd IsNot Nothing Then sql_cmd.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Any exception gives -1. A missing DBVersion row makes ExecuteScalar return Nothing and
    ''' CInt(Nothing) is 0, so 0 means "no version row" and -1 means the query failed.
    ''' </summary>
    Public Shared Function getNetworkDBVersion() As Integer
        Dim sql_cmd As SqlCommand = getNetworkDBCommand()

        Try
            Try
                sql_cmd.CommandType = CommandType.Text
                sql_cmd.CommandText = "Select value from OPTIONS where OPTION_ = 'DBVersion'"
                sql_cmd.Connection.Open()
                Return CInt(sql_cmd.ExecuteScalar())
            Catch ex As Exception
                Return -1
            Finally
                sql_cmd.Connection.Close()
            End Try
        Finally
            If sql_cmd IsNot Nothing Then sql_cmd.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Both overloads return an unopened command; this one uses the connection string built without
    ''' a timeout value.
    ''' </summary>
    Public Shared Function getNetworkDBCommand() As SqlClient.SqlCommand
        Dim o As New SqlClient.SqlCommand
        Dim sql_con As SqlClient.SqlConnection
        sql_con = New SqlClient.SqlConnection

        sql_con.ConnectionString = getNetworkDBConnectionString()
        o.Connection = sql_con
        Return o
    End Function
    Public Shared Function getNetworkDBCommand(ByVal ConnectTimeout As Integer) As SqlClient.SqlCommand
        Dim o As New SqlClient.SqlCommand
        Dim sql_con As SqlClient.SqlConnection
        sql_con = New SqlClient.SqlConnection

        sql_con.ConnectionString = getNetworkDBConnectionString(ConnectTimeout)
        o.Connection = sql_con
        Return o
    End Function

    ''' <summary>
    ''' If the configured Data Source is an absolute path, Path.Combine discards the earlier parts
    ''' and returns that path unchanged.
    ''' </summary>
    Private Shared Function getDefaultSoloDBFilePath() As String
        Return System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "", getConfiguredConnection("Data Source"))
    End Function

    ' The .config's connection string ("ConnectionString"): one of its values, or the string with one
    ' value set.
    Private Shared Function getConfiguredConnection(ByVal key As String, Optional ByVal value As String = Nothing) As String
        Dim builder As New System.Data.Common.DbConnectionStringBuilder()
        ' The named entry must exist in connectionStrings, or reading ConnectionString from
        ' Nothing throws.
        builder.ConnectionString = ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString
        ' Key lookup ignores case. A key that is absent from the string makes the indexer throw an
        ' ArgumentException.
        If value Is Nothing Then Return CStr(builder(key))
        builder(key) = value
        Return builder.ConnectionString
    End Function

    ''' <summary>
    ''' The stored flag is lowered before comparing, so the match is case-insensitive; an empty
    ''' value means solo mode.
    ''' </summary>
    Public Shared Function getIsNetworkVersion() As Boolean
        Dim isNetwork As String = GetRegistryValue(gk_IsNetworkVersion)
        Return isNetwork.ToLower() = ""
    End Function
    ''' <summary>
    ''' Produces positional comma-separated fields: server, database, user, password, then either
    ''' the word UpdateScopes or the minimum version. For server S, database mplicense, user sa,
    ''' password P and DBVersionMin 42, the result is "S,mplicense,sa,P,42". A comma inside any
    ''' value would shift the later fields.
    ''' </summary>
    Public Shared Function getUpdaterArguments(ByVal UpdateScopes As Boolean, ByVal DBVersionMin As Integer) As String
        Dim result As String = ""
        If UpdateScopes Then
            result = String.Format("{0},{1},{2},{3},UpdateScopes", getLocalSQLServer(), getLocalDBName(), getLocalDBUsername(), getLocalDBPassword())
        Else
            result = String.Format("{0},{1},{2},{3},{4}", getLocalSQLServer(), getLocalDBName(), getLocalDBUsername(), getLocalDBPassword(), DBVersionMin)
        End If

        Return result
    End Function
    ''' <summary>
    ''' Runs on the administrator connection. The database is dropped first, then two statements
    ''' always follow, and the remaining five run only when DropOnly is False.
    ''' </summary>
    Public Shared Sub DropAndCreateLocalSQLDatabase(Optional ByVal DropOnly As Boolean = False)
        Dim sql_cmd As SqlCommand = getAdminCommandForLocalSQLServer()

        Dim dbName As String
        Dim dbPassword As String
        Dim dbUser As String

        Try
            With sql_cmd
                Try
                    dbName = getLocalDBName()
                    dbUser = getLocalDBUsername()
                    dbPassword = getLocalDBPassword()

                    .Connection.Open()
                    ' If the drop fails, for example because the database does not exist, the
                    ' exception is rethrown and none of the following statements run.
                    .CommandText = String.Format("Drop Database [{0}]", dbName)
                    .ExecuteNonQuery()

                    .CommandText = String.Format("", dbUser, dbPassword)
                    .ExecuteNonQuery()

                    .CommandText = String.Format("", dbName)
                    .ExecuteNonQuery()

                    If DropOnly = False Then
                        .CommandText = String.Format("", dbName)
                        .ExecuteNonQuery()

                        .CommandText = String.Format("", dbName)
                        .ExecuteNonQuery()

                        .CommandText = String.Format("", dbName)
                        .ExecuteNonQuery()

                        .CommandText = String.Format("", dbUser)
                        .ExecuteNonQuery()

                        .CommandText = String.Format("", dbUser)
                        .ExecuteNonQuery()
                    End If

                    ' SpinWait busy-loops for 5000 iterations on this thread; it is a short CPU
                    ' wait, not a timed sleep.
                    Thread.SpinWait(5000)
                Catch ex As Exception
                    Throw
                Finally
                    .Connection.Close()
                End Try
            End With
        Finally
            If sql_cmd IsNot Nothing Then sql_cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Picks SqlClient or SqlServerCe types from the network flag, and getDBConnectionString reads
    ''' the same flag again. The connection is returned unopened, so callers open and close it.
    ''' </summary>
    Public Shared Function getDBCommand() As IDbCommand
        Dim o As IDbCommand
        Dim con As IDbConnection

        If getIsNetworkVersion() Then
            o = New SqlClient.SqlCommand
            con = New SqlClient.SqlConnection
        Else
            o = New System.Data.SqlServerCe.SqlCeCommand
            con = New System.Data.SqlServerCe.SqlCeConnection
        End If

        con.ConnectionString = getDBConnectionString("")
        o.Connection = con
        Return o
    End Function

    ''' <summary>
    ''' Exposes the same connection string that getDBCommand uses, for the Deklarit configuration.
    ''' </summary>
    Public ReadOnly Property ConnectionString() As String Implements IConfigurationProvider.ConnectionString
        Get
            Return getDBConnectionString("")
        End Get
    End Property

    Public Shared Function getDocumentStorageLocal() As String
        Dim path As String = GetRegistryValue(gK_LocalDocumentStorage)
        doModifyPath(path)
        Return path
    End Function

    Public Shared Function getDocumentStorageNetwork() As String
        Dim path As String = GetRegistryValue(gK_RemoteDocumentStorage)
        doModifyPath(path)
        Return path
    End Function
    ''' <summary>
    ''' ByRef so the normalised path replaces the caller's variable. The suffix check lowers the
    ''' path first, so it ignores case.
    ''' </summary>
    Private Shared Sub doModifyPath(ByRef path As String)
        If Not path.ToLower().EndsWith("") Then
            If path.EndsWith("") Then
                path = path & ""
            Else
                path = path & ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parameterised, so option names with quotes need no escaping. A missing row, a DBNull value
    ''' and any connection or query error all return String.Empty, so callers cannot tell them
    ''' apart.
    ''' </summary>
    Public Shared Function getDBOptionValue(ByVal OptionToGet As String) As String
        Dim sSQL As String
        Dim result As String
        Dim o As IDbCommand = getDBCommand()

        sSQL = "SELECT OPTIONS.VALUE FROM OPTIONS WHERE OPTION_ = @option"

        With o
            Try
                .CommandText = sSQL
                addOptionParameter(o, "@option", OptionToGet)
                .Connection.Open()
                result = CStr(.ExecuteScalar)
            Catch ex As Exception
                result = String.Empty
            Finally
                .Connection.Close()
            End Try
        End With

        If IsNothing(result) Then
            result = String.Empty
        End If

        Return result

    End Function
    ''' <summary>
    ''' Upserts one OPTIONS row on the current database and returns 0 on success or -1 when a non-CE
    ''' exception occurs.
    ''' </summary>
    Public Shared Function setDBOptionValue(ByVal DBOption As String, ByVal DBOptionValue As String) As Integer
        Dim o As IDbCommand
        Dim sSQL As String

        o = getDBCommand()
        sSQL = "SELECT value from OPTIONS where Option_ = @option"

        With o
            Try
                .CommandText = sSQL
                addOptionParameter(o, "@option", DBOption)
                .Connection.Open()

                ' No row gives Nothing: a missing option is inserted and a present one updated.
                Dim value_ As Object = .ExecuteScalar()
                ' The select's @option parameter is still attached; clearing avoids adding a
                ' duplicate @option below.
                .Parameters.Clear()
                If value_ IsNot Nothing Then
                    Dim sSQL2 As String = "Update Options set value = @value where option_ = @option"
                    .CommandText = sSQL2
                Else
                    Dim sSQL3 As String = "Insert into options (value, option_) values (@value, @option)"
                    .CommandText = sSQL3
                End If
                ' Parameters are added as @value then @option, which is the order the insert lists
                ' its columns in.
                addOptionParameter(o, "@value", DBOptionValue)
                addOptionParameter(o, "@option", DBOption)

                .ExecuteNonQuery()

                Return 0
            Catch ex As System.Data.SqlServerCe.SqlCeException
                Dim sSQL2 As String
                Dim value_ As Integer
                sSQL = "Update Options set value = value_ + 1 where option_ = '{0}'"

                .Parameters.Clear()
                .CommandText = sSQL

                If .Connection.State <> ConnectionState.Open Then
                    .Connection.Open()
                End If

                value_ = CInt(.ExecuteScalar()) + 1
                sSQL2 = "Update Options set value = @value where option_ = @option"

                .CommandText = sSQL2
                .Parameters.Clear()
                addOptionParameter(o, "@value", DBOptionValue)
                addOptionParameter(o, "@option", DBOption)
                .ExecuteNonQuery()

                Return 0
            Catch ex As Exception
                Return -1
            Finally
                .Connection.Close()
            End Try
        End With

    End Function

    ''' <summary>
    ''' Uses the command's own CreateParameter, so it works for both SqlClient and SqlServerCe
    ''' commands. Nothing is sent as String.Empty.
    ''' </summary>
    Private Shared Sub addOptionParameter(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As String)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = name
        p.Value = If(value, String.Empty)
        cmd.Parameters.Add(p)
    End Sub

    ''' <summary>
    ''' Creates the table on whichever database getDBCommand selects. If the table already exists,
    ''' the exception is rethrown after the connection is closed.
    ''' </summary>
    Public Shared Sub CreateAppointmentsDeletedTable()
        Dim sSQL As String
        Dim o As IDbCommand

        o = getDBCommand()
        Try
            With o
                Try
                    sSQL = "CREATE TABLE [APPOINTMENTS_DELETED]" & _
                    "([APPT_ID_] int NOT NULL IDENTITY (1, 1) PRIMARY KEY" & _
                    ", [CLIENTID_] int Not Null" & _
                    ", [DATE_] datetime Not Null" & _
                    ", [SEEN_] int Not Null" & _
                    ", [STARTTIME_] smalldatetime Not Null" & _
                    ", [REASON_] int Not Null" & _
                    ", [CONSULT_] int Not Null" & _
                    ", [ENDTIME_] smalldatetime" & _
                    ", [NOTES_] nvarchar(MAX) Not Null" & _
                    ", [reminder_sent] int" & _
                    ", [Broadcast_run_time] datetime" & _
                    ", [GUID_] uniqueidentifier Not Null" & _
                    ", CONSTRAINT [APPOINTMENTS_DELETED_GUID] UNIQUE (GUID_)" & _
                    ", [TimeCreated_] datetime NULL" & _
                    ", [TimeModified_] datetime NULL" & _
                    ") "

                    .CommandText = sSQL
                    .Connection.Open()
                    .ExecuteNonQuery()

                Catch
                    Throw

                Finally
                    .Connection.Close()
                End Try
            End With
        Finally
            If o IsNot Nothing Then o.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Increments the stored counter first, then re-reads it, so the returned ID uses the new
    ''' value; for example, 41 is stored as 42 and the ID is formatted from 42. The counter option
    ''' must hold integer text, since CInt of the empty string that getDBOptionValue returns for a
    ''' missing row throws.
    ''' </summary>
    Public Shared Function GetNextFormattedClientID() As String
        setDBOptionValue(gk_NextClientIDInt, String.Format("", CInt(getDBOptionValue(gk_NextClientIDInt)) + 1))
        Return String.Format(getDBOptionValue(""), String.Format("" & "".PadLeft(CInt(getDBOptionValue("")), "0"c) & "", CInt(getDBOptionValue(gk_NextClientIDInt))))
    End Function
    ''' <summary>
    ''' Decrements the counter, giving back the number taken by the last GetNextFormattedClientID
    ''' call, for example 42 back to 41.
    ''' </summary>
    Public Shared Sub ResetNextClientID()
        setDBOptionValue(gk_NextClientIDInt, String.Format("", CInt(getDBOptionValue(gk_NextClientIDInt)) - 1))
    End Sub

    Public Shared Function getArgusDBLocation() As String
        Return GetRegistryValue(gk_ArgusDBLocation)
    End Function
    ''' <summary>
    ''' Unlike the database password getters, this has no Try, so Decrypt failures reach the caller.
    ''' </summary>
    Public Shared Function getArgusDBPassword() As String
        Return Decrypt(GetRegistryValue(gk_ArgusDBPassword), True)
    End Function
    Public Shared Function getArgusDBComputerName() As String
        Return GetRegistryValue(gk_ArgusComputerName)
    End Function

    ''' <summary>
    ''' Maps 1 to 9 to the fields in a fixed non-sequential order, and any other number gives "". No
    ''' case returns k1, which only Encrypt and Decrypt use.
    ''' </summary>
    Public Shared Function getK(ByVal no As Integer) As String
        Select Case no
            Case 1
                Return Config.k4
            Case 2
                Return Config.k7
            Case 3
                Return Config.k8
            Case 4
                Return Config.k9
            Case 5
                Return Config.k10
            Case 6
                Return Config.k3
            Case 7
                Return Config.k5
            Case 8
                Return Config.k2
            Case 9
                Return Config.k6
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Among the client's past appointments whose due-date row has ok_to_autogrp_ = 1 and a
    ''' non-negative days_to_add_, it keeps those with the smallest days_to_add_. It then takes the
    ''' latest DATE_ and returns that date plus days_to_add_ + 1 days. For example, a visit with
    ''' days_to_add_ 13 yields a date 14 days after that visit.
    ''' </summary>
    Public Shared Function GetNextAppointmentDate(ByVal ClientGUID As Guid) As DateTime
        Dim o As IDbCommand = getDBCommand()
        Dim result As Object
        Dim nextDate As DateTime

        Try
            With o
                .CommandType = CommandType.Text
                .CommandText = "SELECT  TOP (1) dateadd(day, (days_to_add_ + 1), [DATE_]) as NextApptDate" & _
                    " FROM appointments_DueDates join appointments_past ap on appointments_DueDates.APPT_ID_ = ap.appt_id_ join consult_dat cd on ap.CONSULT_ = cd.CONSULT_ID_" & _
                    " Where ap.ClientID_ = @clientid" & _
                    " And ok_to_autogrp_ = 1" & _
                    " And days_to_add_ >= 0" & _
                    " And days_to_add_ = (select min(days_to_add_) " & _
                    " FROM appointments_DueDates join appointments_past ap on appointments_DueDates.APPT_ID_ = ap.appt_id_" & _
                    " Where ap.ClientID_ = @clientid" & _
                    " And days_to_add_ >= 0 " & _
                    " And ok_to_autogrp_ = 1)" & _
                    " Order By [DATE_] DESC"
                Dim clientParameter As IDbDataParameter = .CreateParameter()
                clientParameter.ParameterName = "@clientid"
                clientParameter.Value = ClientGUID
                .Parameters.Add(clientParameter)

                .Connection.Open()
                result = .ExecuteScalar()
                .Connection.Close()

                ' No matching row makes ExecuteScalar return Nothing, which is reported as
                ' Date.MinValue, so callers should test for that value rather than Nothing.
                If IsNothing(result) Then
                    nextDate = Date.MinValue
                Else
                    nextDate = CDate(result)
                End If
            End With
        Finally
            If o IsNot Nothing Then o.Dispose()
        End Try

        Return nextDate

    End Function
    ''' <summary>
    ''' Runs the same query as GetNextAppointmentDate but returns a sentence for display instead of
    ''' a date.
    ''' </summary>
    Public Shared Function GetNextAppointmentDateTime(ByVal ClientGUID As Guid) As String
        Dim o As IDbCommand = getDBCommand()
        Dim result As Object
        Dim message As String

        Try
            With o
                .CommandType = CommandType.Text
                .CommandText = "SELECT  TOP (1) dateadd(day, (days_to_add_ + 1), [DATE_]) as NextApptDate" & _
                    " FROM appointments_DueDates join appointments_past ap on appointments_DueDates.APPT_ID_ = ap.appt_id_ join consult_dat cd on ap.CONSULT_ = cd.CONSULT_ID_" & _
                    " Where ap.ClientID_ = @clientid" & _
                    " And OK_TO_AUTOGRP_ = 1" & _
                    " And DAYS_TO_ADD_ >= 0" & _
                    " And DAYS_TO_ADD_ = (select min(DAYS_TO_ADD_) " & _
                    " FROM appointments_DueDates join appointments_past ap on appointments_DueDates.APPT_ID_ = ap.appt_id_" & _
                    " Where ap.ClientID_ = @clientid" & _
                    " And DAYS_TO_ADD_ >= 0 " & _
                    " And OK_TO_AUTOGRP_ = 1)" & _
                    " Order By [DATE_] DESC"
                Dim clientParameter As IDbDataParameter = .CreateParameter()
                clientParameter.ParameterName = "@clientid"
                clientParameter.Value = ClientGUID
                .Parameters.Add(clientParameter)

                .Connection.Open()
                result = .ExecuteScalar()
                .Connection.Close()

                If IsNothing(result) Then
                    message = "No appointment is currently scheduled based on Consult Date."
                Else
                    ' Argument 0 is not referenced. {1} is the short date in the current culture
                    ' and {2:dddd} the weekday name, giving text such as "..., scheduled <short
                    ' date>, Monday".
                    message = String.Format("Based on last consult, the next appointment is scheduled {1}, {2:dddd}", CDate(result), CDate(result).ToShortDateString(), CDate(result))
                End If
            End With
        Finally
            If o IsNot Nothing Then o.Dispose()
        End Try

        Return message

    End Function
    ''' <summary>
    ''' Works on whichever database the network flag selects. As with getNetworkDBVersion, a missing
    ''' DBVersion row gives 0 and a failure gives -1.
    ''' </summary>
    Public Shared Function getLocalDBVersion() As Integer
        Dim v As IDbCommand = getDBCommand()

        Try
            With v
                Try
                    .CommandType = CommandType.Text
                    .CommandText = "Select value from OPTIONS where OPTION_ = 'DBVersion'"
                    .Connection.Open()
                    Dim result As Integer = CInt(.ExecuteScalar())
                    Return result

                Catch exdv As Exception
                    Return -1

                Finally
                    .Connection.Close()

                End Try

            End With
        Finally
            If v IsNot Nothing Then v.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Appends param1 as integer text to the command text and runs it on the current database.
    ''' Failures propagate after the connection is closed and the command disposed.
    ''' </summary>
    Public Shared Sub setLocalDBVersion(ByVal param1 As Integer)
        Dim o As IDbCommand = getDBCommand()
        Try
            With o
                Try
                    .CommandType = CommandType.Text
                    .CommandText = "" & CStr(param1)
                    .Connection.Open()
                    .ExecuteNonQuery()

                Finally
                    .Connection.Close()

                End Try

            End With
        Finally
            If o IsNot Nothing Then o.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the administrator connection. Any failure returns String.Empty, while success returns
    ''' the value prefixed with "Instance Name: ".
    ''' </summary>
    Public Shared Function getInstanceName() As String
        Dim result As String
        Dim o As IDbCommand = getAdminCommandForLocalSQLServer()
        With o
            Try
                .CommandText = SQLQUERY_CONNECT
                .Connection.Open()
                result = CType(.ExecuteScalar(), String)
                .Connection.Close()

                result = "Instance Name: " + result
            Catch ex As Exception
                result = String.Empty
            End Try
        End With
        Return result
    End Function

    ''' <summary>
    ''' True whenever the DBVersion query runs, even with no matching row. In network mode this
    ''' tests the SQL Server connection, and in solo mode the CE file.
    ''' </summary>
    Public Shared Function canConnectToLocalDatabase() As Boolean
        Dim o As IDbCommand = getDBCommand()
        Try
            With o
                Try
                    .CommandType = CommandType.Text
                    .CommandText = "Select value from OPTIONS where OPTION_ = 'DBVersion'"
                    .Connection.Open()
                    .ExecuteScalar()
                    Return True

                Catch exdv As Exception
                    Return False

                Finally
                    .Connection.Close()

                End Try

            End With
        Finally
            If o IsNot Nothing Then o.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Runs on one open connection without a transaction. The first failing statement is rethrown
    ''' and stops the rest, while tables already dropped stay dropped.
    ''' </summary>
    Public Shared Sub DeleteAppointmentsTable()
        Dim sSQL As String
        Dim o As IDbCommand

        o = getDBCommand()

        Try
            Try
                With o
                    .Connection.Open()
                    sSQL = "Drop table APPOINTMENTS_past"
                    .CommandText = sSQL
                    .ExecuteNonQuery()

                    sSQL = "Drop table appointments_dat"
                    .CommandText = sSQL
                    .ExecuteNonQuery()

                    ' The insert has no column list, so it relies on OPTIONS having the option
                    ' name as its first column and the value as its second.
                    sSQL = String.Format("Insert into OPTIONS values ('RestoreClientDates_data_20111002.ImportDates.Complete','{0}')", Format(Now, ""))
                    .CommandText = sSQL
                    .ExecuteNonQuery()

                    ' Ten calls, each running executeTableStatements' fixed sequence for one table
                    ' on the already open connection.
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                    executeTableStatements(o, "")
                End With
            Catch
                Throw
            Finally
                ' Closes only an open connection, since a failure may happen before Open succeeds.
                If o.Connection.State = ConnectionState.Open Then
                    o.Connection.Close()
                End If
            End Try
        Finally
            If o IsNot Nothing Then o.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs twelve statements in a fixed order on the caller's command. The connection must already
    ''' be open, and the first failure stops the sequence and propagates.
    ''' </summary>
    Private Shared Sub executeTableStatements(ByVal cmd As IDbCommand, ByVal tableName As String)
        With cmd
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
            .CommandText = String.Format("", tableName)
            .ExecuteNonQuery()
        End With
    End Sub

    ''' <summary>
    ''' Deletes a registry subtree under HKEY_CURRENT_USER, ignoring failures such as an absent key.
    ''' It then deletes up to two files in the user's folder, each only if it exists; other file
    ''' errors propagate.
    ''' </summary>
    Public Shared Sub ResetLayouts(ByVal UserFileLocation As String, ByVal UserID As Integer)
        Dim sFile2 As String
        Dim userFolder As String

        Try
            My.Computer.Registry.CurrentUser.DeleteSubKeyTree("")
        Catch ex As Exception
        End Try

        userFolder = String.Format("", UserFileLocation, UserID)

        sFile2 = System.IO.Path.Combine(userFolder, "")
        If My.Computer.FileSystem.FileExists(sFile2) Then My.Computer.FileSystem.DeleteFile(sFile2)
        sFile2 = System.IO.Path.Combine(userFolder, "")
        If My.Computer.FileSystem.FileExists(sFile2) Then My.Computer.FileSystem.DeleteFile(sFile2)

    End Sub

    ''' <summary>
    ''' Descriptions and Values are parallel arrays of six entries each, so a value's description
    ''' sits at the same index as the value.
    ''' </summary>
    Public Class GoogleSyncIncludesMetaData
        Public Shared Descriptions As String() = {"", "", "", "", "", ""}
        Public Shared Values As GoogleSyncIncludes() = {GoogleSyncIncludes.None, GoogleSyncIncludes.Phones, GoogleSyncIncludes.Email, GoogleSyncIncludes.ApptNotes, GoogleSyncIncludes.ConsultType, GoogleSyncIncludes.ReferralQty}

        Public Shared Function GetDescription(ByVal enumValue As GoogleSyncIncludes) As String
            ' Only the six listed single values are found. Others, such as EmailSchedule or a
            ' combination like Phones Or Email (3), make IndexOf return -1 and the array access
            ' throw IndexOutOfRangeException.
            Return Descriptions(Array.IndexOf(Values, enumValue))
        End Function
    End Class

    ''' <summary>
    ''' Each member is a distinct power of two, so members combine with Or and are tested with And,
    ''' for example Phones Or Email = 3.
    ''' </summary>
    <Flags()>
    Public Enum GoogleSyncIncludes As Integer
        None = 0
        Phones = 1
        Email = 2
        ApptNotes = 4
        ConsultType = 8
        ReferralQty = 16
        EmailSchedule = 32
        Appointments = 64
        PractitionerSpecificAppointments = 128
        AllAppointments = 256
    End Enum

End Class
