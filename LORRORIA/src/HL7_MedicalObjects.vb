' Builds an HL7 2.3.1 REF^I12 referral message with the NHapi library from a client record, a
' sending user and a recipient row, and writes it pipe-encoded as a file into a drop folder.
' ProcessREFI12 fills the MSH, RF1 and PID segments, two PRD provider segments, an OBR and one OBX
' whose formatted-text value carries the RTF document, then encodes the whole message at once. The
' nested HomeAddress class supplies the patient address. It finds the Home address type through
' XPO and looks up postcode and suburb through the data adapter factory; GetUserTitle resolves the
' sender's title the same way. Any exception is caught and its message returned.
Imports vellaLix.MPBF
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Text
Imports vellaLix.Data
Imports NHapi.Base.Parser
Imports NHapi.Model.V231.Message
Imports NHapi.Model.V231.Segment
Imports NHapi.Base.Model
Imports NHapi.Model.V231.Datatype
Imports NHapi.Model.V231.Group

Public Class HL7_MedicalObjects



    ''' <summary>
    ''' Returns an empty string when there is no recipient, OK once the file is written, or the
    ''' exception message from any failure; only the first row of client.Client is read.
    ''' </summary>
    Public Function ProcessREFI12(ByVal client As vellaLix.MPBF.ClientDetailsDataSet, ByVal recipient As ReferrersDataSet.ReferrersRow, ByVal sender As vellaLix.Data.Users, ByVal FromLocation As String, ByVal ReceivingApp As String, ByVal CountryCode As String, ByVal MessageGUIDString As String, ByVal rtfDoc As String, ByVal MO_DropFolder As String) As String

        If IsNothing(recipient) Then
            Return ""
        End If

        Dim result As String = ""

        Try
           

            Dim countryStr As String = CountryCode
            Dim timestamp As Date
            Dim dateStr As String
            Dim tmpFilename As String

            'get current date and time
            Dim currentZone As TimeZone = TimeZone.CurrentTimeZone
            Dim tzOff As TimeSpan

            timestamp = Date.Now
            ' dateStr is used only in the file name; the HL7 timestamps use the compact
            ' yyyyMMddHHmmss form built below.
            dateStr = Format(timestamp, "yyyyMMdd_HHmmss")

            tzOff = currentZone.GetUtcOffset(timestamp)
            ' Turns the UTC offset into the +HHMM form: ten hours gives '10:00:00', then '100000',
            ' '+100000' and finally '+1000' once the seconds digits are cut; minus five and a half
            ' hours gives '-05:30:00', then '-053000' and '-0530'.
            Dim tzOffstr As String = Replace(tzOff.ToString, ":", "")

            If Left(tzOffstr, 1) <> "-" Then
                tzOffstr = "+" + tzOffstr
            End If

            tzOffstr = Mid(tzOffstr, 1, Len(tzOffstr) - 2)
            Dim medicalObjectsDateTimeFormat As String = Format(timestamp, "yyyyMMddHHmmss")

            Dim dateStrFull As String = medicalObjectsDateTimeFormat + tzOffstr



            'Create a parser and encode the message
            Dim msgREFI12 As New NHapi.Model.V231.Message.REF_I12
            Dim pp As New NHapi.Base.Parser.PipeParser

            With msgREFI12

                With .MSH
                    ' Message type, trigger and structure together mark this as REF^I12^REF_I12,
                    ' and processing ID P marks it as production.
                    .MessageType.MessageType.Value = "REF"
                    .MessageType.TriggerEvent.Value = "I12"
                    .MessageType.MessageStructure.Value = "REF_I12"
                    .FieldSeparator.Value = "|"
                    .SendingApplication.NamespaceID.Value = "vellaLix"
                    ' The sending facility and receiving application come from the caller, while
                    ' the receiving facility is the recipient's suburb.
                    .SendingFacility.NamespaceID.Value = FromLocation
                    .ReceivingApplication.NamespaceID.Value = ReceivingApp
                    .ReceivingFacility.NamespaceID.Value = recipient.ReferrerSuburb
                    .EncodingCharacters.Value = "^~\&"
                    .VersionID.VersionID.Value = "2.3.1"
                    .DateTimeOfMessage.TimeOfAnEvent.Value = dateStrFull
                    ' The caller's GUID string becomes the message control ID that identifies this
                    ' message.
                    .MessageControlID.Value = MessageGUIDString
                    .ProcessingID.ProcessingID.Value = "P"

                End With

                With .RF1
                    ' Each coded RF1 field names its HL7 table as the coding system; all values
                    ' are fixed, so every referral goes out as an accepted routine general
                    ' referral letter.
                    .ReferralStatus.Identifier.Value = "A"
                    .ReferralStatus.Text.Value = "Accepted"
                    .ReferralStatus.NameOfCodingSystem.Value = "HL70283"
                    .ReferralPriority.Identifier.Value = "R"
                    .ReferralPriority.Text.Value = "Routine"
                    .ReferralPriority.NameOfCodingSystem.Value = "HL70280"
                    .ReferralType.Identifier.Value = "GRF"
                    .ReferralType.Text.Value = "General Referral"
                    .ReferralType.NameOfCodingSystem.Value = "HL70281"
                    .ReferralCategory.Identifier.Value = "LET"
                    .ReferralCategory.Text.Value = "LETTER"
                    .ReferralCategory.NameOfCodingSystem.Value = "HL70282"
                    .EffectiveDate.TimeOfAnEvent.Value = medicalObjectsDateTimeFormat
                End With


                With .PID
                    .SetIDPID.Value = "1"

                    ' Each patient field is copied only when its column is not null, leaving that
                    ' HL7 component empty otherwise.
                    If Not client.Client(0).IsLastNameNull Then
                        .GetPatientName(0).FamilyLastName.FamilyName.Value = client.Client(0).LastName
                    End If

                    If Not client.Client(0).IsFirstNameNull Then
                        .GetPatientName(0).GivenName.Value = client.Client(0).FirstName
                    End If

                    If Not client.Client(0).IsClientTitleNull Then
                        .GetPatientName(0).PrefixEgDR.Value = client.Client(0).ClientTitle
                    End If


                    If Not client.Client(0).IsDateOfBirthNull Then
                        .DateTimeOfBirth.TimeOfAnEvent.SetShortDate(client.Client(0).DateOfBirth)
                    End If

                    If Not client.Client(0).IsGenderNull Then
                        .Sex.Value = client.Client(0).Gender
                    End If

                    Dim Addresses As New HomeAddress
                    ' The home address is taken from the client's address rows; parts left unset
                    ' stay Nothing and are skipped below.
                    Addresses.GetHomeAddress(client.Address)

                    If Not (IsNothing(Addresses.AddressLine1) Or IsDBNull(Addresses.AddressLine1)) Then
                        .GetPatientAddress(0).StreetAddress.Value = Addresses.AddressLine1
                    End If

                    If Not (IsNothing(Addresses.AddressLine2) Or IsDBNull(Addresses.AddressLine2)) Then
                        .GetPatientAddress(0).OtherDesignation.Value = Addresses.AddressLine2

                    End If

                    If Not (IsNothing(Addresses.Town_City) Or IsDBNull(Addresses.Town_City)) Then
                        .GetPatientAddress(0).City.Value = Addresses.Town_City
                    End If
                    If Not (IsNothing(Addresses.Postcode) Or IsDBNull(Addresses.Postcode)) Then
                        .GetPatientAddress(0).ZipOrPostalCode.Value = Addresses.Postcode
                    End If
                End With

                ' Provider repetition 0 is the referring provider built from the sending user,
                ' identified as PROV# by the user's Medical Objects ID.
                With .GetPROVIDER(0).PRD

                    .GetProviderRole(0).Identifier.Value = "RP"
                    .GetProviderRole(0).Text.Value = "Referring Provider"
                    .GetProviderRole(0).NameOfCodingSystem.Value = "HL70286"

                    .GetProviderName(0).FamilyLastName.FamilyName.Value = sender.UserLastName
                    .GetProviderName(0).GivenName.Value = sender.UserFirstname
                    .GetProviderName(0).MiddleInitialOrName.Value = ""

                    ' The title is looked up only when the user's title GUID is not DBNull.
                    If Not IsDBNull(sender.UserTitleGUID) Then
                        .GetProviderName(0).PrefixEgDR.Value = GetUserTitle(sender.UserTitleGUID)
                    End If
                    .GetProviderIdentifiers(0).TypeOfIDNumber.Value = "PROV#"
                    .GetProviderIdentifiers(0).IDNumber.Value = sender.UserMedicalObjectsID

                End With

                ' Provider repetition 1 is the referred-to provider taken from the recipient row,
                ' identified by the recipient's Medical Objects user ID.
                With .GetPROVIDER(1).PRD

                    .GetProviderRole(0).Identifier.Value = "RT"
                    .GetProviderRole(0).Text.Value = "Referred to Provider"
                    .GetProviderRole(0).NameOfCodingSystem.Value = "HL70286"

                    .GetProviderName(0).FamilyLastName.FamilyName.Value = recipient.ReferrerLastName
                    .GetProviderName(0).GivenName.Value = recipient.ReferrerFirstName
                    .GetProviderName(0).MiddleInitialOrName.Value = ""
                    .GetProviderName(0).PrefixEgDR.Value = recipient.ReferrerTitleDescription

                    .GetProviderIdentifiers(0).TypeOfIDNumber.Value = "PROV#"
                    .GetProviderIdentifiers(0).IDNumber.Value = recipient.MedicalObjectsUserID

                End With


                ' A single observation request coded as a general referral, timestamped like RF1
                ' and naming the sender as ordering provider.
                With .GetOBSERVATION(0).OBR
                    .SetIDOBR.Value = "1"

                    .UniversalServiceID.Identifier.Value = "GRF"
                    .UniversalServiceID.Text.Value = "General Referral"
                    .UniversalServiceID.NameOfCodingSystem.Value = "HL70281"
                    .ObservationDateTime.TimeOfAnEvent.Value = medicalObjectsDateTimeFormat
                    .GetOrderingProvider(0).IDNumber.Value = "1"
                    .GetOrderingProvider(0).FamilyLastName.FamilyName.Value = sender.UserLastName
                    .GetOrderingProvider(0).GivenName.Value = sender.UserFirstname
                End With

                ' The one result segment has value type FT and carries the whole RTF document as
                ' its observation value.
                With .GetOBSERVATION(0).GetRESULTS_NOTES(0).OBX
                    .SetIDOBX.Value = "1"
                    .ValueType.Value = "FT"
                    .ObservationIdentifier.Identifier.Value = "RTF"
                    .ObservationIdentifier.Text.Value = "Rich Text"
                    .ObservationSubID.Value = "1"

                    Dim tmpFT As NHapi.Model.V231.Datatype.FT
                    tmpFT = New FT(msgREFI12)
                    tmpFT.Value = rtfDoc

                    .GetObservationValue(0).Data = tmpFT


                End With


                result = pp.Encode(msgREFI12)


            End With


            'strip out any lineefeeds - only the carriage returns are valid to separate segments.
            result = result.Replace(vbLf, "")
            ' The file name is the drop folder, then the last and first names run together, an
            ' underscore and dateStr, e.g. BrownSam_<yyyyMMdd_HHmmss>.hl7; null name parts are
            ' left out.
            tmpFilename = String.Format("{0}\{1}{2}_{3}.hl7", MO_DropFolder, If(client.Client(0).IsLastNameNull, "", client.Client(0).LastName), If(client.Client(0).IsFirstNameNull, "", client.Client(0).FirstName), dateStr)

            ' Written as ASCII, replacing any file of the same name; characters outside ASCII are
            ' written as '?'.
            My.Computer.FileSystem.WriteAllText(tmpFilename, result, False, Encoding.ASCII)

            result = "OK"

        Catch ex As Exception

            result = ex.Message

        End Try

        Return result

    End Function

    
    ''' <summary>
    ''' Returns the first title found for the GUID, or an empty string when there is none.
    ''' </summary>
    Private Function GetUserTitle(ByVal userTitleGUID As System.Guid) As String
        Dim titles As New vellaLix.MPBF.TitlesDataSet
        Dim taTitles As vellaLix.MPBF.ITitlesDataAdapter = vellaLix.MPBF.DataAdapterFactory.GetTitlesDataAdapter
        taTitles.FillByTitleGUID(titles, userTitleGUID)

        If titles.Titles.Count > 0 Then
            Return titles.Titles(0).Title
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Returns the provider number from the first provider details row for the user, or an empty
    ''' string when there is none.
    ''' </summary>
    Private Function GetProviderID(ByVal userID As Integer) As String
        Dim tmpDetails As New vellaLix.MPBF.ProviderDetailsDataSet
        Dim ProviderAdapter As vellaLix.MPBF.IProviderDetailsDataAdapter = vellaLix.MPBF.DataAdapterFactory.GetProviderDetailsDataAdapter()

        ProviderAdapter.FillByUserID(tmpDetails, userID)

        If tmpDetails.ProviderDetails.Count = 0 Then
            Return ""
        End If

        Return tmpDetails.ProviderDetails(0).ProviderNumber

    End Function


    ''' <summary>
    ''' Holder for the four address parts copied into PID; GetHomeAddress fills it and ProcessREFI12
    ''' reads it once.
    ''' </summary>
    Private Class HomeAddress

        Private _addressLine1 As String
        Private _addressLine2 As String
        Private _town_City As String
        Private _postcode As String
        Public Property AddressLine1() As String
            Get
                Return _addressLine1
            End Get
            Set(ByVal Value As String)
                _addressLine1 = Value
            End Set
        End Property

        Public Property AddressLine2() As String
            Get
                Return _addressLine2
            End Get
            Set(ByVal Value As String)
                _addressLine2 = Value
            End Set
        End Property

        Public Property Town_City() As String
            Get
                Return _town_City
            End Get
            Set(ByVal Value As String)
                _town_City = Value
            End Set
        End Property

        Public Property Postcode() As String
            Get
                Return _postcode
            End Get
            Set(ByVal Value As String)
                _postcode = Value
            End Set
        End Property

        '' Retieve definition of home address from db 
        '' then search the addresslist for client's home address
        '' and populate the HomeAddress object properties
        Friend Sub GetHomeAddress(ByVal AddressList As vellaLix.MPBF.ClientDetailsDataSet.AddressDataTable)
            Dim HomeAddressTypeGUID As Guid

            HomeAddressTypeGUID = Me.GetHomeAddressTypeGUID

            If IsNothing(HomeAddressTypeGUID) Then
                Exit Sub
            End If

            ' Every row is checked without stopping, so when several rows have the home type the
            ' last one wins; when none has it, all four parts stay Nothing.
            For Each address As vellaLix.MPBF.ClientDetailsDataSet.AddressRow In AddressList

                If address.AddressTypeGUID.Equals(HomeAddressTypeGUID) Then

                    Me.AddressLine1 = address.AddressLine1

                    Me.AddressLine2 = address.AddressLine2

                    ' Postcode and suburb come from a separate postcode lookup, made only when the
                    ' row has a postcode GUID; without one, Town_City and Postcode keep their
                    ' earlier values.
                    If Not address.IsPostcodeGUIDNull Then
                        Dim pc As vellaLix.MPBF.PostcodeDataSet.PostcodeRow = GetPostcode(address.PostcodeGUID)
                        ' Postcode is set only when the lookup found a row whose postcode is not
                        ' null.
                        If Not IsNothing(pc) AndAlso Not pc.IsPostcodeNull Then Me.Postcode = pc.Postcode
                        ' A missing postcode row or a null suburb sets Town_City to an empty
                        ' string, not Nothing, so the PID city component is still written, as
                        ' empty.
                        If Not IsNothing(pc) AndAlso Not pc.IsSuburbNull Then

                            Me.Town_City = pc.Suburb

                        Else

                            Me.Town_City = String.Empty

                        End If
                    End If
                End If
            Next

        End Sub

        ''' <summary>
        ''' Queries AddressType objects through XPO in a short-lived unit of work and returns the
        ''' GUID of the first whose AddressType_ is 'Home'.
        ''' </summary>
        Private Function GetHomeAddressTypeGUID() As Guid
            Using uow As New UnitOfWork()
                Dim result As XPCollection(Of AddressType) = _
                    New XPCollection(Of AddressType)(uow, CriteriaOperator.Parse("AddressType_ = 'Home'"))

                If result.Count > 0 Then
                    Return result.Item(0).AddressTypeGUID
                End If
            End Using
        End Function
       
        ''' <summary>
        ''' Returns the first postcode row for the GUID, or Nothing when none exists.
        ''' </summary>
        Private Function GetPostcode(ByVal postcodeGUID As System.Guid) As vellaLix.MPBF.PostcodeDataSet.PostcodeRow
            Dim postcodes As New vellaLix.MPBF.PostcodeDataSet
            Dim taPostcodes As vellaLix.MPBF.IPostcodeDataAdapter = vellaLix.MPBF.DataAdapterFactory.GetPostcodeDataAdapter
            taPostcodes.FillByPostcodeGUID(postcodes, postcodeGUID)
            If postcodes.Postcode.Count > 0 Then
                Return postcodes.Postcode.Item(0)
            End If
            Return Nothing

        End Function
    End Class

End Class
