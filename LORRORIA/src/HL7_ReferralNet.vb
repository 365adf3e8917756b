' Builds an HL7 v2.3.1 REF^I12 referral message from a client record, a sending user and a
' recipient referrer. It encodes the message with the NHapi pipe parser and sends it, together
' with the RTF letter body, through an RNBase client. ProcessREFI12 fills the segments in order:
' MSH, RF1, PID, two PRD provider groups, OBR and OBX. Each segment sits in its own Try, so a
' failing segment shows a message box and the rest still run before encoding. The nested
' HomeAddress class finds the client's home address through an XPO address-type query and a
' postcode data adapter. DocumentWrapper carries each payload to sendMessage, and
' CustomCredentials plugs a custom security token manager into WCF client credentials.
Imports vellaLix.MPBF
Imports vellaLix.MPBF.ClientDetailsDataSet
Imports vellaLix.MPBF.PostcodeDataSet
Imports vellaLix.MPBF.UsersDataSet
Imports vellaLix.MPBF.TitlesDataSet
Imports vellaLix.MPBF.ReferrersDataSet

Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Imports NHapi.Base.model
Imports NHapi.Base.Parser
Imports NHapi.Model.V231.message
Imports NHapi.Model.V231.Group
Imports NHapi.Model.V231.Segment
Imports NHapi.Model.V231.Datatype

Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.ServiceModel.Description

Public Class HL7_ReferralNet

    ''' <summary>
    ''' Builds a fresh RNBase for each call and passes an empty string where ProcessREFI12 passes
    ''' the PKI certificate email, then returns RNBase.Search's table unchanged.
    ''' </summary>
    Public Function Search(ByVal ReferralNetUsername As String, ByVal ReferralNetPassword As String, ByVal SearchTerm As String) As DataTable
        Dim cl As New RNBase(ReferralNetUsername, ReferralNetPassword, "")
        Return cl.Search(SearchTerm)
    End Function

    ''' <summary>
    ''' Returns "" when recipient is Nothing, the string from sendMessage on success, or "ERR - "
    ''' plus the exception text when anything outside the segment blocks throws. Only row 0 of
    ''' client.Client is read, so the data set needs at least one client row; without one, the PID
    ''' block shows a message box and building the file path fails into the outer catch.
    ''' </summary>
    Public Function ProcessREFI12(ByVal referralNetUserID As String, _
                                  ByVal referralNetUserPassword As String, _
                                  ByVal referralNetPKICertificateEmail As String, _
                                  ByVal client As ClientDetailsDataSet, _
                                  ByVal recipient As ReferrersRow, _
                                  ByVal sender As Users, _
                                  ByVal FromLocation As String, _
                                  ByVal ReceivingApp As String, _
                                  ByVal CountryCode As String, _
                                  ByVal MessageGUIDString As String, _
                                  ByVal rtfDoc As String) As String

        Dim strResult As String = ""

        If IsNothing(recipient) Then Return ""

        Try

            Dim tz = System.TimeZone.CurrentTimeZone
            Dim dt = DateTime.Now
            ' Used only in the temporary file name; the underscore keeps the date and time parts
            ' readable in the path.
            Dim CurrentDateString = Format(dt, "yyyyMMdd_HHmmss")
            ' TimeSpan.ToString gives a form such as "10:00:00" or "-05:00:00", which the next
            ' three lines turn into an HL7 zone suffix.
            Dim CurrentOffset = tz.GetUtcOffset(dt).ToString
            Dim strCurrentOffset = Replace(CurrentOffset, ":", "")
            If Not Left(strCurrentOffset, 1) = "-" Then strCurrentOffset = "+" & strCurrentOffset
            ' Dropping the last two characters removes the seconds. Traced: "10:00:00" becomes
            ' "100000", then "+100000", then "+1000"; "-05:00:00" becomes "-050000", then "-0500".
            strCurrentOffset = Mid(strCurrentOffset, 1, Len(strCurrentOffset) - 2)


            Dim strDateNow = Format(dt, "yyyyMMddHHmmss")
            ' The full timestamp with zone is used only for MSH-7; the RF1 and OBR dates below use
            ' strDateNow without an offset.
            Dim strPathNow = strDateNow & strCurrentOffset

            Dim countryCodeString = CountryCode

            Dim message As New NHapi.Model.V231.Message.REF_I12
            Dim thisPipeParser As New PipeParser

            Try
                Dim mshSegment As MSH = message.MSH

                mshSegment.MessageType.MessageType.Value = "REF"
                mshSegment.MessageType.TriggerEvent.Value = "I12"
                mshSegment.MessageType.MessageStructure.Value = "REF_I12"

                ' The pipe parser reads MSH-1 and MSH-2 when encoding, so both delimiters are set
                ' explicitly.
                mshSegment.FieldSeparator.Value = "|"
                mshSegment.SendingApplication.NamespaceID.Value = "vellaLix"
                mshSegment.SendingFacility.NamespaceID.Value = FromLocation
                mshSegment.ReceivingApplication.NamespaceID.Value = ReceivingApp
                ' The receiving facility comes from the recipient's suburb column, not from a
                ' facility identifier.
                mshSegment.ReceivingFacility.NamespaceID.Value = recipient.ReferrerSuburb
                mshSegment.EncodingCharacters.Value = "^~\&"
                mshSegment.VersionID.VersionID.Value = "2.3.1"

                mshSegment.DateTimeOfMessage.TimeOfAnEvent.Value = strPathNow
                ' The caller's GUID string becomes the message control ID, so each call needs its
                ' own value to keep messages distinguishable.
                mshSegment.MessageControlID.Value = MessageGUIDString
                mshSegment.ProcessingID.ProcessingID.Value = "P"

            Catch ex As Exception
                ' Errors are reported and swallowed, so encoding and sending still go ahead with
                ' this segment partly filled.
                MsgBox("MSH - " & ex.Message)
            End Try

            Try
                'RF1
                Dim rf1Segment As RF1 = message.RF1
                ' RF1 values are fixed, so every message goes out as an accepted, routine, general
                ' referral letter; the coding-system names are the HL7 table identifiers for each
                ' field.
                rf1Segment.ReferralStatus.Identifier.Value = "A"
                rf1Segment.ReferralStatus.Text.Value = "Accepted"
                rf1Segment.ReferralStatus.NameOfCodingSystem.Value = "HL70283"

                rf1Segment.ReferralPriority.Identifier.Value = "R"
                rf1Segment.ReferralPriority.Text.Value = "Routine"
                rf1Segment.ReferralPriority.NameOfCodingSystem.Value = "HL70280"

                rf1Segment.ReferralType.Identifier.Value = "GRF"
                rf1Segment.ReferralType.Text.Value = "General Referral"
                rf1Segment.ReferralType.NameOfCodingSystem.Value = "HL70281"

                rf1Segment.ReferralCategory.Identifier.Value = "LET"
                rf1Segment.ReferralCategory.Text.Value = "LETTER"
                rf1Segment.ReferralCategory.NameOfCodingSystem.Value = "HL70282"

                rf1Segment.EffectiveDate.TimeOfAnEvent.Value = strDateNow

            Catch ex As Exception
                MsgBox("RF1 - " & ex.Message)
            End Try

            Try
                'PID
                Dim pidSegment As PID = message.PID
                pidSegment.SetIDPID.Value = "1"

                ' Each name part is set only when its column is non-null, so an absent part stays
                ' empty in the first patient-name repetition.
                If Not client.Client(0).IsLastNameNull Then pidSegment.GetPatientName(0).FamilyLastName.FamilyName.Value = client.Client(0).LastName
                If Not client.Client(0).IsFirstNameNull Then pidSegment.GetPatientName(0).GivenName.Value = client.Client(0).FirstName
                If Not client.Client(0).IsClientTitleNull Then pidSegment.GetPatientName(0).PrefixEgDR.Value = client.Client(0).ClientTitle


                ' SetShortDate writes the birth date without a time part.
                If Not client.Client(0).IsDateOfBirthNull Then pidSegment.DateTimeOfBirth.TimeOfAnEvent.SetShortDate(client.Client(0).DateOfBirth)
                If Not client.Client(0).IsGenderNull Then pidSegment.Sex.Value = client.Client(0).Gender

                Dim pAddress = New HomeAddress
                ' Fills the four address properties from the client's Address table; if no
                ' home-type row is found they stay Nothing.
                pAddress.GetHomeAddress(client.Address)

                If Not IsDBNull(pAddress.AddressLine1) Then pidSegment.GetPatientAddress(0).StreetAddress.Value = pAddress.AddressLine1
                ' The second address line goes into the XAD other-designation component.
                If Not IsDBNull(pAddress.AddressLine2) Then pidSegment.GetPatientAddress(0).OtherDesignation.Value = pAddress.AddressLine2
                If Not IsDBNull(pAddress.Town_City) Then pidSegment.GetPatientAddress(0).City.Value = pAddress.Town_City
                If Not IsDBNull(pAddress.Postcode) Then pidSegment.GetPatientAddress(0).ZipOrPostalCode.Value = pAddress.Postcode

                

            Catch ex As Exception
                MsgBox("PID - " & ex.Message)
            End Try

            'sender
            Try
                'PRD
                Dim prdSegment As PRD = message.GetPROVIDER(0).PRD
                prdSegment.GetProviderRole(0).Identifier.Value = "RP"
                prdSegment.GetProviderRole(0).Text.Value = "Referring Provider"
                prdSegment.GetProviderRole(0).NameOfCodingSystem.Value = "HL70286"

                prdSegment.GetProviderName(0).FamilyLastName.FamilyName.Value = sender.UserLastName
                prdSegment.GetProviderName(0).GivenName.Value = sender.UserFirstname
                prdSegment.GetProviderName(0).MiddleInitialOrName.Value = ""

                ' The title lookup runs only when the user has a title GUID; otherwise the name
                ' prefix is left unset.
                If (IsNothing(sender.UserTitleGUID) Or IsDBNull(sender.UserTitleGUID)) Then
                Else
                    prdSegment.GetProviderName(0).PrefixEgDR.Value = GetUserTitle(sender.UserTitleGUID)
                End If


            Catch ex As Exception
                MsgBox("PRD1 - " & ex.Message)
            End Try

            'recipient (to)
            Try
                'PRD
                Dim prdSegment As PRD = message.GetPROVIDER(1).PRD
                prdSegment.GetProviderRole(0).Identifier.Value = "RT"
                prdSegment.GetProviderRole(0).Text.Value = "Referred to Provider"
                prdSegment.GetProviderRole(0).NameOfCodingSystem.Value = "HL70286"

                prdSegment.GetProviderName(0).FamilyLastName.FamilyName.Value = recipient.ReferrerLastName
                prdSegment.GetProviderName(0).GivenName.Value = recipient.ReferrerFirstName
                prdSegment.GetProviderName(0).MiddleInitialOrName.Value = ""
                ' The recipient's prefix comes straight from its title description column, with no
                ' lookup.
                prdSegment.GetProviderName(0).PrefixEgDR.Value = recipient.ReferrerTitleDescription

            Catch ex As Exception
                MsgBox("PRD2 - " & ex.Message)
            End Try

            Try
                'OBR
                Dim obrSegment As OBR = message.GetOBSERVATION(0).OBR
                obrSegment.SetIDOBR.Value = "1"
                obrSegment.UniversalServiceID.Identifier.Value = "GRF"
                obrSegment.UniversalServiceID.Text.Value = "General Referral"
                obrSegment.UniversalServiceID.NameOfCodingSystem.Value = "HL70281"

                obrSegment.ObservationDateTime.TimeOfAnEvent.Value = strDateNow

                ' The ordering provider ID is the constant "1", and the name repeats the sender
                ' already given in the first PRD.
                obrSegment.GetOrderingProvider(0).IDNumber.Value = "1"
                obrSegment.GetOrderingProvider(0).FamilyLastName.FamilyName.Value = sender.UserLastName
                obrSegment.GetOrderingProvider(0).GivenName.Value = sender.UserFirstname

            Catch ex As Exception
                MsgBox("OBR - " & ex.Message)
            End Try

            Try

                'OBX
                Dim obxSegment As OBX = (message.GetOBSERVATION(0)).GetRESULTS_NOTES(0).OBX
                obxSegment.SetIDOBX.Value = "1"
                ' FT (formatted text) is the value type that the FT object assigned below must
                ' match.
                obxSegment.ValueType.Value = "FT"
                obxSegment.ObservationIdentifier.Identifier.Value = "RTF"
                obxSegment.ObservationIdentifier.Text.Value = "Rich Text"
                obxSegment.ObservationSubID.Value = "1"

                Dim FTConverted As New FT(message)

                ' Joins an RTF control word to the text after a line break with a space instead of
                ' nothing. For example, "\par" + CRLF + "Hello" becomes "\par Hello"; after the
                ' next line removes CRLFs, "\parHello" would otherwise read as a different control
                ' word.
                rtfDoc = Regex.Replace(rtfDoc, "(\\[A-Za-z]+-?\d*)\r\n", "$1 ")
                rtfDoc = rtfDoc.Replace(vbCrLf, "")
                FTConverted.Value = rtfDoc

                ' The formatted text goes into the first repetition of OBX-5.
                obxSegment.GetObservationValue(0).Data = FTConverted

            Catch ex As Exception
                MsgBox("OBX - " & ex.Message)
            End Try

            ' Encoding happens after all segment blocks, whether or not they succeeded.
            Dim encodeMessage As String = thisPipeParser.Encode(message)

            ' The path is the temp folder plus last name, first name and CurrentDateString, with
            ' null names replaced by "". Two messages for the same client within one second share
            ' a name, and the write below overwrites the first file.
            Dim oPath As String = String.Format("{0}\{1}{2}_{3}.hl7", My.Computer.FileSystem.SpecialDirectories.Temp, If(client.Client(0).IsLastNameNull, "", client.Client(0).LastName), If(client.Client(0).IsFirstNameNull, "", client.Client(0).FirstName), CurrentDateString)
            ' Removes the four characters ".hl7" and appends ".rtf". This path is never written;
            ' it only names the RTF document.
            Dim oPathRTF As String = Left(oPath, Len(oPath) - 4) & ".rtf"
            ' The file is written as ASCII, while the payload sent below is taken from the string
            ' in memory as UTF-8 bytes.
            My.Computer.FileSystem.WriteAllText(oPath, encodeMessage, False, System.Text.Encoding.ASCII)

            ' This client gets the certificate email, unlike the one built in Search.
            Dim refNetClient As New RNBase(referralNetUserID, referralNetUserPassword, referralNetPKICertificateEmail)
            Dim docWrapList As New List(Of DocumentWrapper)

            ' The HL7 text is marked for encryption and classified as the patient document.
            Dim docwHL7 As New DocumentWrapper("text/hl7", oPath, True, "urn:refnet:patient", System.Text.Encoding.UTF8.GetBytes(encodeMessage))
            docWrapList.Add(docwHL7)

            ' The RTF payload is the cleaned rtfDoc, with line breaks already removed, classified
            ' as the message body.
            Dim dockWrapRTF As New DocumentWrapper("text/rtf",
                                                  oPathRTF,
                                                  True,
                                                  "urn:refnet:body",
                                                  System.Text.Encoding.UTF8.GetBytes(rtfDoc))
            docWrapList.Add(dockWrapRTF)

            ' Addresses the message to the recipient's ReferralNet user ID as a legacy referral,
            ' and the service's reply becomes the return value.
            strResult = refNetClient.sendMessage(referralNetUserID, referralNetUserPassword, recipient.ReferralNetUserID, "urn:refnet:legacy-referral", docWrapList)

        Catch ex As Exception
            ' The stack trace follows the message with no separator.
            strResult = String.Format("ERR - {0}{1}", ex.Message, ex.StackTrace)
        End Try

        Return strResult

    End Function

    ''' <summary>
    ''' Loads titles matching the GUID and returns the first row's Title, or String.Empty when none
    ''' match.
    ''' </summary>
    Private Function GetUserTitle(ByVal userTitleGUID As Guid) As String

        Dim UserTitles = New TitlesDataSet
        Dim TitleTA = DataAdapterFactory.GetTitlesDataAdapter

        TitleTA.FillByTitleGUID(UserTitles, userTitleGUID)

        If UserTitles.Titles.Count > 0 Then
            Return UserTitles.Titles(0).Title
        End If

        Return String.Empty

    End Function

    ''' <summary>
    ''' Holds the four address strings that GetHomeAddress fills for building the PID segment.
    ''' </summary>
    Private Class HomeAddress

        Private _addressLine1 As String
        Public Property AddressLine1 As String
            Get
                Return _addressLine1
            End Get
            Set(ByVal value As String)
                _addressLine1 = value
            End Set
        End Property

        Private _addressLine2 As String
        Public Property AddressLine2 As String
            Get
                Return _addressLine2
            End Get
            Set(ByVal value As String)
                _addressLine2 = value
            End Set
        End Property

        Private _town_City As String
        Public Property Town_City As String
            Get
                Return _town_City
            End Get
            Set(ByVal value As String)
                _town_City = value
            End Set
        End Property

        Private _postcode As String
        Public Property Postcode As String
            Get
                Return _postcode
            End Get
            Set(ByVal value As String)
                _postcode = value
            End Set
        End Property

        ''' <summary>
        ''' Scans every row and overwrites the properties for each home-type match, so when several
        ''' home rows exist the last one wins for the address lines.
        ''' </summary>
        Friend Sub GetHomeAddress(ByVal AddressList As AddressDataTable)
            Dim homeAddressTypeGUID = GetHomeAddressTypeGUID()
            Dim pCode As PostcodeRow

            If IsNothing(homeAddressTypeGUID) Then
                Exit Sub
            End If

            For Each adrRow As AddressRow In AddressList
                ' A row is treated as a home address only when its type GUID equals the one found
                ' by GetHomeAddressTypeGUID.
                If adrRow.AddressTypeGUID.Equals(homeAddressTypeGUID) Then
                    If adrRow.IsAddressLine1Null Then
                        AddressLine1 = ""
                    Else
                        AddressLine1 = adrRow.AddressLine1
                    End If

                    If adrRow.IsAddressLine2Null Then
                        AddressLine2 = ""
                    Else
                        AddressLine2 = adrRow.AddressLine2
                    End If

                    ' Town_City and Postcode are set only when the row has a postcode. Otherwise they
                    ' keep any earlier value.
                    If Not adrRow.IsPostcodeGUIDNull Then
                        pCode = GetPostcode(adrRow.PostcodeGUID)
                        ' Postcode keeps its earlier value when the lookup returns no row or a
                        ' null postcode, while Town_City is cleared to String.Empty in the
                        ' matching case.
                        If Not IsNothing(pCode) AndAlso Not pCode.IsPostcodeNull Then Postcode = pCode.Postcode
                        If Not IsNothing(pCode) AndAlso Not pCode.IsSuburbNull Then
                            Town_City = pCode.Suburb
                        Else
                            Town_City = String.Empty
                        End If
                    End If
                End If
            Next
        End Sub

        ''' <summary>
        ''' Uses an XPO query on the AddressType_ name "Home" and returns the first match's GUID, or
        ''' a new Guid when nothing matches.
        ''' </summary>
        Private Function GetHomeAddressTypeGUID() As Guid
            ' The Using block disposes the unit of work; the Guid is a value type, so the returned
            ' value stays valid after disposal.
            Using UOW As New UnitOfWork
                Dim crit As CriteriaOperator = CriteriaOperator.Parse("AddressType_ = 'Home'")
                Dim coll = New XPCollection(Of AddressType)(UOW, crit)

                If coll.Count > 0 Then
                    Return coll(0).AddressTypeGUID
                End If
            End Using

            Return New Guid
        End Function

        ''' <summary>
        ''' Loads the postcode by GUID and returns its first row, or Nothing when none exists, which
        ''' callers check before reading columns.
        ''' </summary>
        Private Function GetPostcode(ByVal postcodeGUID As Guid) As PostcodeRow

            Dim pc As New PostcodeDataSet
            Dim pcTA = DataAdapterFactory.GetPostcodeDataAdapter

            pcTA.FillByPostcodeGUID(pc, postcodeGUID)

            If pc.Postcode.Count > 0 Then
                Return pc.Postcode(0)
            End If

            Return Nothing

        End Function

    End Class


End Class

''' <summary>
''' Supplies WCF with CustomSecurityTokenManager instead of the default manager wherever these
''' credentials are attached to a client.
''' </summary>
Public Class CustomCredentials
    Inherits ClientCredentials

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The copy constructor lets CloneCore build a clone from the base class's copy of settings.
    ''' </summary>
    Protected Sub New(ByVal cc As CustomCredentials)
        MyBase.New(cc)
    End Sub

    Public Overrides Function CreateSecurityTokenManager() As System.IdentityModel.Selectors.SecurityTokenManager
        Return New CustomSecurityTokenManager(Me)
    End Function

    ''' <summary>
    ''' WCF clones client credentials, so overriding CloneCore keeps each clone a CustomCredentials
    ''' and keeps the custom token manager in use.
    ''' </summary>
    Protected Overrides Function CloneCore() As System.ServiceModel.Description.ClientCredentials

        Return New CustomCredentials(Me)
    End Function
End Class

''' <summary>
''' An immutable holder for one outgoing document: its MIME type, name, encryption flag,
''' classification URN and payload bytes.
''' </summary>
Public Class DocumentWrapper

    Private documentPayload() As Byte
    Private mimeType As String
    Private name As String
    Private encrypt As Boolean
    Private classification As String

    Public Sub New(ByVal mimeType As String, ByVal name As String, ByVal encrypt As Boolean, ByVal classification As String, ByVal documentPayload As Byte())
        Me.mimeType = mimeType
        Me.name = name
        Me.encrypt = encrypt
        Me.classification = classification
        ' The array reference is stored as given, so later changes by the caller to that array
        ' show in getDocumentPayload.
        Me.documentPayload = documentPayload
    End Sub

    Public Function getName() As String
        Return name
    End Function
    Public Function getMimeType() As String
        Return mimeType
    End Function
    Public Function getEncrypt() As Boolean
        Return encrypt
    End Function
    Public Function getDocumentPayload() As Byte()
        Return documentPayload
    End Function
    Public Function getClassification() As String
        Return classification
    End Function

End Class
