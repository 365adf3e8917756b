' Wraps the generated web service client to send documents as an ebXML-style submission set, look
' up recipients and fetch their public keys. sendMessage builds one ProvideAndRegisterDocumentSet
' request: a RegistryPackage first, then for each document an ExtrinsicObject, an Association
' linking it to the package, and a payload entry, all tied together by one generated id. Payloads
' are signed with a local certificate found by GetSignerCert and encrypted to a certificate
' fetched by fetchRecipientCert. Each call builds its own client, swaps its credentials behavior
' for CustomCredentials and closes it through CloseClient. Constructor credentials serve Search
' and key lookup, while sendMessage authenticates with the ones passed to it.
Imports LORRORIA.ReferralNetWS
Imports System.IO
Imports LORRORIA.RNCommon
Imports System.Text
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Security



''' <summary>
''' Provides wrapper on top of the generated web service stuff.
''' </summary>
''' <remarks></remarks>

Public Class RNBase


    ''' <summary>
    ''' These credentials belong to each instance. Search and fetchRecipientCert use the values
    ''' given to this instance's constructor.
    ''' </summary>
    Private SIGNING_KEY_IDENTIFIER As String
    ''' <summary>
    ''' Service user name given to the constructor; it is also the signing key identifier when no
    ''' UserID is passed.
    ''' </summary>
    Private REFERRALNET_USER_ID As String
    Private REFERRALNET_USER_PASSWORD As String

    ''' <summary>
    ''' objectType stamped on every ExtrinsicObject that addExtrinsicObjectToPackage builds.
    ''' </summary>
    Private Shared FIXED_OBJECT_TYPE_ID As String = "urn:uuid:7edca82f-054d-47f2-a032-9b2a5b5186c1"

    ''' <summary>
    ''' The association constants are copied onto each HasMember Association, which points from the
    ''' package id to one document id.
    ''' </summary>
    Private Shared FIXED_ASSOCIATION_OBJECT_TYPE As String = "urn:oasis:names:tc:ebxml-regrep:ObjectType:RegistryObject:Association"
    Private Shared FIXED_ASSOCIATION_TYPE As String = "urn:oasis:names:tc:ebxml-regrep:AssociationType:HasMember"
    ''' <summary>
    ''' Package id shared by the RegistryPackage and by every Association's sourceObject, so each
    ''' request carries exactly one package.
    ''' </summary>
    Private Shared FIXED_PACKAGE_ID As String = "SubmissionSet01"
    Private Shared FIXED_PACKAGE_OBJECT_TYPE As String = "urn:oasis:names:tc:ebxml-regrep:ObjectType:RegistryObject:RegistryPackage"
    Private Shared FIXED_PACKAGE_CLASSIFICATION_NODE As String = "urn:uuid:a54d6aa5-d40d-43f9-88c5-b4633d873bdd"
    Private Shared FIXED_PACKAGE_TYPE_CLASSIFIED_OBJECT As String = "SubmissionSet"
    ''' <summary>
    ''' Slot name and value attached to each Association, giving every document the status value
    ''' Original.
    ''' </summary>
    Private Shared FIXED_ASSOCIATION_SLOT_NAME As String = "SubmissionSetStatus"
    Private Shared FIXED_ASSOCIATION_SLOT_VALUE As String = "Original"

    '### ReferralNet Slots 
    Private Shared RESERVED_RECIPIENT_SLOT As String = "urn:refnet:recipient"
    ''' <summary>
    ''' Reserved request slot name: the recipient slot carries the prefixed recipient id, and this
    ''' slot carries a fixed application value.
    ''' </summary>
    Private Shared RESERVED_SENDING_APPLICATION_SLOT As String = "urn:refnet:sending_application"
    ''' <summary>
    ''' Used as the package classification's nodeRepresentation when sendMessage receives a Nothing
    ''' classification.
    ''' </summary>
    Private Shared DEFAULT_CLASSIFICATION As String = "urn:refnet:secure-message"
    ''' <summary>
    ''' Endpoint configuration name passed to every Referral_PortTypeClient built here, so binding
    ''' and address come from the application's configuration.
    ''' </summary>
    Private Shared CURRENT_PORT As String = "Referral_Port_Soap12"
    Private _xr As XmlTextReader
    ''' <summary>
    ''' The username & password for this instance
    '''
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub New(ByVal ReferralNetID As String, ByVal ReferralNetPassword As String, Optional ByVal UserID As String = "")

        ' These values are stored on this instance only.
        REFERRALNET_USER_ID = ReferralNetID
        REFERRALNET_USER_PASSWORD = ReferralNetPassword
        ' An empty UserID means the signing certificate is looked up by the service user name;
        ' otherwise by UserID, which GetSignerCert compares case-insensitively against the
        ' certificate's RFC822 names.
        If UserID = "" Then
            Me.SIGNING_KEY_IDENTIFIER = REFERRALNET_USER_ID
        Else
            Me.SIGNING_KEY_IDENTIFIER = UserID
        End If
        ' ServicePointManager is process-wide, so each new instance replaces any callback set
        ' elsewhere; TrustAllCertificateCallback accepts a server certificate only when there are
        ' no SSL policy errors.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf TrustAllCertificateCallback
    End Sub

    ''' <summary>
    ''' Sends documentBucket to ToUserId as one submission and returns the service's requestId on
    ''' Success, or Nothing for any other status or no response. Any exception, including a missing
    ''' recipient or signing certificate, reaches the caller as a new plain Exception carrying only
    ''' the original message.
    ''' </summary>
    Public Function sendMessage(ByVal ReferralNetUsername As String, _
                               ByVal ReferralNetPassword As String, _
                               ByVal ToUserId As String, _
                               ByVal classification As String, _
                               ByVal documentBucket As List(Of DocumentWrapper)) As String

        ' Recipient ids are normalized to the urn:refnet: form, checked case-insensitively: doc1
        ' becomes urn:refnet:doc1, while URN:REFNET:doc1 is left unchanged. A Nothing ToUserId
        ' throws here, before any client exists.
        If (Not ToUserId.ToLower.StartsWith("urn:refnet:")) Then
            ToUserId = "urn:refnet:" + ToUserId
        End If
        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        ' The same remove-then-add sequence appears wherever a client is built here; it has to
        ' happen before the channel opens, because endpoint behaviors are applied when the channel
        ' factory opens.
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        ' This call is authenticated with the username and password passed in, not the instance's
        ' constructor credentials. The recipient key lookup below does use the instance ones.
        referral.ClientCredentials.UserName.UserName = ReferralNetUsername
        referral.ClientCredentials.UserName.Password = ReferralNetPassword


        Try

            Dim psm As New ProvideAndRegisterDocumentSetRequestType
            Dim rtr As New RegistryRequestType
            psm.SubmitObjectsRequest = New SubmitObjectsRequest

            ' A fresh GUID per call gives every submission request a distinct id.
            psm.SubmitObjectsRequest.id = Guid.NewGuid.ToString  ' THERE IS AN ERROR IN SCHEMA - should be submitObjectsRequest.id

            '####### Standard or Reserved slots

            Dim recipientSlot As SlotType1 = Me.createSlot(RESERVED_RECIPIENT_SLOT, New String() {ToUserId})
            ' The request slot list is exactly these two slots, recipient first.
            Dim sendingApplicationSlot As SlotType1 = Me.createSlot(RESERVED_SENDING_APPLICATION_SLOT, New String() {"vellaLix"})
            psm.SubmitObjectsRequest.RequestSlotList = New SlotType1() {recipientSlot, sendingApplicationSlot}

            '###### RegistryObjectList contains the List of IdentifiableTypes which are Package, Association and ExtrinsicObjects 
            Dim identifiableTypes As New ArrayList
            ' identifiableTypes collects registry metadata and documents collects payload entries;
            ' addExtrinsicObjectToPackage fills both step by step and they become typed arrays at
            ' the end.
            Dim documents As New ArrayList
            ' RegistryObjectList 
            ' 1. create RegistryPackageType and add it to this list

            Dim submissionSet As New RegistryPackageType

            submissionSet.objectType = FIXED_PACKAGE_OBJECT_TYPE
            submissionSet.id = FIXED_PACKAGE_ID
            ' New ClassificationType(1) allocates two elements, indices 0 and 1; only index 0 is
            ' filled, so index 1 stays Nothing in the request.
            submissionSet.Classification = New ClassificationType(1) {}
            submissionSet.Classification(0) = New ClassificationType
            'classificationNode="urn:uuid:a54d6aa5-d40d-43f9-88c5-b4633d873bdd"
            submissionSet.Classification(0).classifiedObject = FIXED_PACKAGE_TYPE_CLASSIFIED_OBJECT
            submissionSet.Classification(0).classificationNode = FIXED_PACKAGE_CLASSIFICATION_NODE


            ' Only Nothing falls back to DEFAULT_CLASSIFICATION; an empty string is not Nothing
            ' and is sent as is.
            If Not IsNothing(classification) Then
                submissionSet.Classification(0).nodeRepresentation = classification
            Else
                submissionSet.Classification(0).nodeRepresentation = DEFAULT_CLASSIFICATION
            End If
            ' The package goes in first, so RegistryObjectList starts with it and then holds one
            ' ExtrinsicObject and Association pair per document.
            identifiableTypes.Add(submissionSet)


            '###### 2. Documents = e.g my Clinical Document, attachments etc - Each Document is added twice to
            ' a. RegistryObjectList as an ExtrinsicObjectType
            ' b. The ProvideAndRegisterDocumentSetRequestTypeDocument as fhe payload. The Strings are 
            ' a. The base64Encoded Value
            ' b. The Actual Encrypted Payload
            ' c. Optionally included in this DocumentBucket is the PracticeScript Message itself.
            ' This will always be encrypted and will always be named with the standard name message.payload

            Dim encrypt As Boolean = True

            Dim ThisSigningCert As X509Certificate2 = Nothing
            Dim RecipientCert As X509Certificate2 = Nothing
            ' With encrypt fixed at True both certificates are fetched on every send, whatever
            ' each document's own flag says; the recipient key is looked up first, so a bad
            ' recipient fails before the local store is read.
            If encrypt Then
                ' fetchRecipientCert returns Nothing when no usable key is found,
                ' which is why this check throws.
                RecipientCert = fetchRecipientCert(ToUserId)
                If IsNothing(RecipientCert) Then
                    Throw New Exception("Failed to obtain recipient public key: Please check the Recipient Address")
                End If
                ' keyType 0 selects the subject-alternative-name search in GetSignerCert, matched
                ' against the signing identifier chosen in the constructor.
                ThisSigningCert = GetSignerCert(0, SIGNING_KEY_IDENTIFIER)
                If IsNothing(ThisSigningCert) Then
                    Throw New Exception("Failed to obtain signing private key: Please check your ReferralNet credentials")
                End If
            End If


            ' Each document gets a fresh id of the form ID_ plus a GUID, shared by its
            ' ExtrinsicObject, Association target and payload entry, and its own encrypt flag
            ' decides whether the payload is signed and encrypted. An empty bucket sends a package
            ' with no documents.
            For Each document As DocumentWrapper In documentBucket
                addExtrinsicObjectToPackage("ID_" & Guid.NewGuid.ToString, document.getName, _
                                            document.getMimeType, _
                                            document.getEncrypt, document.getClassification, _
                                            document.getDocumentPayload, Nothing, identifiableTypes, documents, ThisSigningCert, RecipientCert)


            Next

            ' ToArray with an element type produces an array that CType can cast, which requires
            ' the package, ExtrinsicObject and Association items all to be IdentifiableType
            ' instances.
            psm.SubmitObjectsRequest.RegistryObjectList = CType(identifiableTypes.ToArray(GetType(IdentifiableType)), IdentifiableType())

            psm.Document = CType(documents.ToArray(GetType(ProvideAndRegisterDocumentSetRequestTypeDocument)), ProvideAndRegisterDocumentSetRequestTypeDocument())

            Dim responsePayload As ReferralNetWS.RegistryResponseType = Nothing

            Try
                ' The inner Try has an empty Finally, so a fault from the service call passes
                ' straight to the outer Catch.
                responsePayload = referral.ProvideAndRegisterDocumentSetb(psm)
            Finally

            End Try

            If Not IsNothing(responsePayload) Then
                ' Only the exact string Success counts; with any other status the RegistryError
                ' entries leave the result unchanged, and it falls through to Nothing.
                If responsePayload.status.Equals("Success") Then
                    Return responsePayload.requestId
                Else
                    For i As Integer = 0 To responsePayload.RegistryErrorList.RegistryError.Length - 1
                        Dim error1 As ReferralNetWS.RegistryError = responsePayload.RegistryErrorList.RegistryError(i)


                    Next

                End If
            End If
            Return Nothing

        Catch ex As Exception
            ' Wrapping in a new Exception drops the original type, inner exception and stack
            ' trace, so callers can rely only on Message.
            Throw New Exception(ex.Message)
        Finally
            ' Runs on every path, including the early return of requestId, so each call closes or
            ' aborts its client once.
            CloseClient(referral)
        End Try


    End Function

    ''' <summary>
    ''' Builds a named slot whose ValueList holds the given array as is; for example
    ''' SubmissionSetStatus with the single value Original for each association.
    ''' </summary>
    Private Function createSlot(ByVal name As String, ByVal values() As String) As SlotType1
        Dim x As New SlotType1
        x.name = name
        x.ValueList = New ValueListType
        x.ValueList.Value = values
        Return x

    End Function


    ''' <summary>
    ''' Appends one document to the request being built: an ExtrinsicObject and an Association go
    ''' into identifiableTypes, then the payload entry into documents. The shared id links all
    ''' three, and getActualPayload relies on the ExtrinsicObject id matching the payload entry id
    ''' when a set is read back.
    ''' </summary>
    Private Sub addExtrinsicObjectToPackage(ByVal id As String, ByVal name As String, _
                                            ByVal mimeType As String, _
                                          ByVal encrypt As Boolean, ByVal classification As String, _
                                          ByVal payLoad() As Byte, ByVal slots() As SlotType1, _
                                          ByVal identifiableTypes As ArrayList, _
                                          ByVal documents As ArrayList, _
                                          ByVal signingCert As X509Certificate2, _
                                          ByVal recipientCert As X509Certificate2)

        Dim eot As New ExtrinsicObjectType

        eot.id = id
        eot.mimeType = mimeType
        eot.objectType = FIXED_OBJECT_TYPE_ID
        ' isOpaque mirrors the encrypt flag, so the object is marked opaque exactly when its
        ' payload is signed and encrypted below.
        eot.isOpaque = encrypt

        Dim ispn As InternationalStringType
        ' A Nothing name leaves Name unset; LocalizedStringType(1) again allocates two elements,
        ' and only the first is filled.
        If Not IsNothing(name) Then
            ispn = New InternationalStringType

            Dim ls() As LocalizedStringType = New LocalizedStringType(1) {}
            ls(0) = New LocalizedStringType
            ls(0).value = name
            ispn.LocalizedString = ls
            eot.Name = ispn

        End If
        ' The classification's classifiedObject is the document's own id, and no
        ' classificationNode is set, unlike the package classification.
        If Not IsNothing(classification) Then
            eot.Classification = New ClassificationType(1) {}
            eot.Classification(0) = New ClassificationType
            eot.Classification(0).classifiedObject = id
            eot.Classification(0).nodeRepresentation = classification
        End If

        If Not IsNothing(slots) Then
            eot.Slot = slots
        End If


        '#### Association
        '<rim:Association objectType="urn:oasis:names:tc:ebxml-regrep:ObjectType:RegistryObject:Association" sourceObject="SubmissionSet01" targetObject="DOCUMENT_UID_1" id="ID_58dcc9cb_8374_4890_bfdb_fb45d613a92d" associationType="urn:oasis:names:tc:ebxml-regrep:AssociationType:HasMember">
        '    <rim:Slot name="SubmissionSetStatus">
        '        <rim:ValueList>
        '                <rim:Value>Original</rim:Value>
        '        </rim:ValueList>
        '    </rim:Slot>
        '</rim:Association>

        Dim assoc As New AssociationType1
        assoc.objectType = FIXED_ASSOCIATION_OBJECT_TYPE
        assoc.sourceObject = FIXED_PACKAGE_ID
        ' targetObject is the document id and sourceObject the fixed package id, which places the
        ' document in the package; the association itself gets its own separate GUID id.
        assoc.targetObject = id
        assoc.id = "ID_" & Guid.NewGuid.ToString
        assoc.associationType = FIXED_ASSOCIATION_TYPE
        assoc.Slot = New SlotType1() {createSlot(FIXED_ASSOCIATION_SLOT_NAME, New String() {FIXED_ASSOCIATION_SLOT_VALUE})}

        ' Signing comes before encryption, so the recipient decrypts to a signed message; both
        ' certificates must be non-Nothing whenever encrypt is True, which sendMessage ensures by
        ' throwing earlier.
        If encrypt Then
            Dim signedPayload() As Byte = RNCommon.SignMsg(payLoad, signingCert)
            payLoad = RNCommon.EncryptMsg(signedPayload, recipientCert)

        End If
        Dim document As New ProvideAndRegisterDocumentSetRequestTypeDocument
        document.id = id
        ' Value holds either the raw bytes or the encrypted signed bytes, depending on encrypt.
        document.Value = payLoad

        identifiableTypes.Add(eot)
        identifiableTypes.Add(assoc)
        documents.Add(document)
    End Sub
    'read the certificates from current user only
    'certificate type "GetSingnerCert"
    Private Shared Function GetSignerCert(ByVal keyType As Integer, ByVal keyIdentifier As String) As X509Certificate2

        Dim CertCollection As X509Certificate2Collection = Nothing

        ' Searches the current user's personal store for a certificate with a private key whose
        ' extensions list keyIdentifier as an RFC822 name, then returns the first such certificate
        ' whose key usage allows digital signatures, or Nothing.
        Dim CertStore As New X509Store(StoreName.My, StoreLocation.CurrentUser)

        CertStore.Open(OpenFlags.ReadOnly)

        If keyType = 0 Then

            CertCollection = CertStore.Certificates.Find(X509FindType.FindByExtension, "2.5.29.17", False)
        End If

        ' An empty match closes the store and returns before the Try, because the Finally below
        ' does not cover this path.
        If CertCollection.Count = 0 Then
            CertStore.Close()
            Return Nothing
        End If

        Try
            Dim payloadcerts As New X509Certificate2Collection

            For Each c As X509Certificate2 In CertCollection
                ' check that the private keys have been included
                If c.HasPrivateKey = False Then
                Else

                    Dim extensions As X509ExtensionEnumerator = c.Extensions.GetEnumerator
                    While extensions.MoveNext
                        Dim extension As X509Extension = extensions.Current

                        ' Format(False) renders an extension on one line with entries separated by
                        ' commas, so each token holds one name entry.
                        Dim tokens() As String = extension.Format(False).Split(","c)

                        For Each token As String In tokens
                            If token.Contains("RFC822 Name=") Then

                                ' After trimming, Substring(12) drops the 12-character label
                                ' RFC822 Name=: the token " RFC822 Name=Abc" becomes abc after
                                ' ToLower and matches the identifier ABC. Every extension of the
                                ' certificate is scanned this way.
                                If token.Trim().Substring(12).ToLower().Equals(keyIdentifier.ToLower()) Then
                                    payloadcerts.Add(c)
                                End If
                            End If
                        Next
                    End While

                End If
            Next

            If payloadcerts.Count > 0 Then
                Dim payLoadCertEnumerator As X509Certificate2Enumerator = payloadcerts.GetEnumerator
                While payLoadCertEnumerator.MoveNext
                    Dim cert As X509Certificate2 = payLoadCertEnumerator.Current
                    Dim extensions As X509ExtensionEnumerator = cert.Extensions.GetEnumerator

                    While extensions.MoveNext
                        Dim extension As X509Extension = extensions.Current

                        If extension.Oid.Value = "2.5.29.15" Then
                            Dim x As X509KeyUsageExtension = CType(extension, X509KeyUsageExtension)
                            If (x.KeyUsages And X509KeyUsageFlags.DigitalSignature) <> 0 Then
                                ' Returning inside the Try still runs the Finally, so the store is
                                ' closed on this path too.
                                Return cert
                            End If

                        End If

                    End While

                End While

            End If
        Finally
            CertStore.Close()

        End Try
        ' Reached when no certificate matched both the name and the key usage.
        Return Nothing
    End Function
    Public Shared Function TrustAllCertificateCallback(ByVal sender As Object, ByVal cert As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal errors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Accepts the server certificate only when SslPolicyErrors is None, so any chain,
        ' name-mismatch or unavailable-certificate error fails the connection.
        Return errors = SslPolicyErrors.None

    End Function
    ''' <summary>
    ''' Holds the data set from the most recent Search; each call first replaces it with an empty
    ''' DataSet.
    ''' </summary>
    Private _RNAddresses As DataSet
    ''' <summary>
    ''' Looks up recipients by SearchTerm with the constructor credentials and returns the first
    ''' table of a DataSet built from the recipients, or Nothing when the service succeeds but
    ''' returns no recipients.
    ''' </summary>
    Friend Function Search(ByVal SearchTerm As String) As DataTable
        _RNAddresses = New DataSet

        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        ' Searches use the credentials given to this instance's constructor.
        referral.ClientCredentials.UserName.UserName = REFERRALNET_USER_ID
        referral.ClientCredentials.UserName.Password = REFERRALNET_USER_PASSWORD

        Try

            Try


                Dim recipientResponse As ReferralNetWS.RecipientResponse = referral.FindRecipientNatural(SearchTerm)


                If recipientResponse.RegistryResponse.status.Equals("Success") Then
                    If IsNothing(recipientResponse.Recipient) Then
                        Return Nothing
                    Else

                        ' Only Tables(0) is returned, while the full DataSet stays in
                        ' _RNAddresses.
                        _RNAddresses = New CollectionToDataSet(recipientResponse.Recipient).CreateDataSet
                        Return _RNAddresses.Tables(0)
                    End If
                Else
                    For Each regError As ReferralNetWS.RegistryError In recipientResponse.RegistryResponse.RegistryErrorList.RegistryError
                        ' Err.Raise throws on the first RegistryError, so only that error's
                        ' codeContext reaches the caller as error number 42; the Return Nothing
                        ' after the loop runs only when the error list is empty.
                        Err.Raise(Number:=42, Source:="ReferralNet Search", Description:=regError.codeContext)

                    Next
                    Return Nothing
                End If


            Finally
                ' The client is closed before the outer Catch rethrows, on success and failure
                ' alike.
                CloseClient(referral)
            End Try
        Catch ex As Exception
            ' Throw ex rethrows the same exception object but resets its stack trace to this
            ' point.
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Builds a bucket holding one DocumentWrapper with an encrypt argument of False, the input
    ''' shape that sendMessage takes.
    ''' </summary>
    Private Sub sendMessgaeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim documentBucket As New List(Of DocumentWrapper)

        Dim document As New DocumentWrapper("text/xml", "sample.xml", False, _
        "urn:refnet:body", Encoding.UTF8.GetBytes("<hello></hello>"))

        documentBucket.Add(document)

    End Sub

    ''' <summary>
    ''' Lists document sets with empty credentials, choosing the filter from FROM_DATE.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        referral.ClientCredentials.UserName.UserName = ""
        referral.ClientCredentials.UserName.Password = ""

        Dim listDocumentSet As New ListDocumentSetsRequest
        Dim FROM_DATE As String = ""

        ' FROM_DATE is matched exactly and case-sensitively against ALL, AFTER, BEFORE, EQUAL and
        ' FROM; with the empty string none matches and Filter keeps its default, and only ALL also
        ' sets uid.
        If (FROM_DATE.Equals("ALL")) Then
            listDocumentSet.Filter = ReferralNetWS.FilterType.ALL
            listDocumentSet.uid = ""
        ElseIf (FROM_DATE.Equals("AFTER")) Then
            listDocumentSet.Filter = ReferralNetWS.FilterType.AFTER
        ElseIf (FROM_DATE.Equals("BEFORE")) Then
            listDocumentSet.Filter = ReferralNetWS.FilterType.BEFORE
        ElseIf (FROM_DATE.Equals("EQUAL")) Then
            listDocumentSet.Filter = ReferralNetWS.FilterType.EQUAL
        ElseIf (FROM_DATE.Equals("FROM")) Then
            listDocumentSet.Filter = ReferralNetWS.FilterType.FROM
        End If


        ' Any exception from the call or from reading the response is swallowed by the empty
        ' Catch.
        Try


            ' submit the search request to the server
            Dim listDocumentSetResponse As ReferralNetWS.DocumentSetsResponseType = referral.ListDocumentSets(listDocumentSet)

            ' if the request is successful the data is returned in the RegistryObject 
            'section of the response object.  List out the references
            If (listDocumentSetResponse.RegistryResponse.status.Equals("Success")) Then

                ' check that status of the request

                ' start processing the return data
                If (Not IsNothing(listDocumentSetResponse.DocumentSet)) Then



                    For Each ObjectId As ReferralNetWS.DocumentSetsResponseTypeDocumentSet In listDocumentSetResponse.DocumentSet

                    Next
                End If
            Else
                For Each error1 As ReferralNetWS.RegistryError In listDocumentSetResponse.RegistryResponse.RegistryErrorList.RegistryError


                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Retrieves one document set by ObjectID with empty credentials and walks its registry
    ''' objects, pairing each ExtrinsicObject with its payload entry through getActualPayload.
    ''' </summary>
    Private Sub retrieveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ObjectID As String = ""
        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        referral.ClientCredentials.UserName.UserName = ""
        referral.ClientCredentials.UserName.Password = ""

        Try

            Dim RetrieveDocumentSetResponse As ReferralNetWS.RetrieveDocumentSet = referral.RetrieveDocumentSet(ObjectID)

            ' if successful, the data will come in the registry object list of the provide and register submission
            ' otherwise it comes as registry errors

            If (RetrieveDocumentSetResponse.RegistryResponse.status.Equals("Success")) Then
                Dim request As ReferralNetWS.ProvideAndRegisterDocumentSetRequestType = RetrieveDocumentSetResponse.ProvideAndRegisterDocumentSetRequest

                For Each slot As ReferralNetWS.SlotType1 In request.SubmitObjectsRequest.RequestSlotList

                Next


                For Each identType As ReferralNetWS.IdentifiableType In request.SubmitObjectsRequest.RegistryObjectList
                    ' Only ExtrinsicObjects carry payloads, so Associations and the package are
                    ' skipped.
                    If TypeOf (identType) Is ReferralNetWS.ExtrinsicObjectType Then
                        Dim ExtrinsicObj As ReferralNetWS.ExtrinsicObjectType = CType(identType, ReferralNetWS.ExtrinsicObjectType)

                        ' get the classifications
                        If Not IsNothing(ExtrinsicObj.Classification) Then

                        End If

                        ' get the actual payload
                        Dim document As ReferralNetWS.ProvideAndRegisterDocumentSetRequestTypeDocument = getActualPayload(ExtrinsicObj.id, request)
                        If Not IsNothing(document) Then
                            ' this is existing object so exact match should always exist   

                            If Not IsNothing(ExtrinsicObj.Name) Then

                            End If

                        End If

                    End If

                Next

            Else
                For Each error1 As ReferralNetWS.RegistryError In RetrieveDocumentSetResponse.RegistryResponse.RegistryErrorList.RegistryError

                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Linear search of package.Document for the first entry whose id equals documentId, compared
    ''' case-sensitively, or Nothing; ids follow the ID_ plus GUID form that
    ''' addExtrinsicObjectToPackage gives both objects.
    ''' </summary>
    Private Function getActualPayload(ByVal documentId As String, ByRef package As ProvideAndRegisterDocumentSetRequestType) As ProvideAndRegisterDocumentSetRequestTypeDocument
        For Each document As ProvideAndRegisterDocumentSetRequestTypeDocument In package.Document
            If document.id.Equals(documentId) Then
                Return document
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Calls DeleteDocumentSet for ObjectID with empty credentials, checks the status and swallows
    ''' any exception.
    ''' </summary>
    Private Sub retrieveDocumentSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ObjectID As String = ""
        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        referral.ClientCredentials.UserName.UserName = ""
        referral.ClientCredentials.UserName.Password = ""

        Try

            ' submit the delete to the server
            Dim deleteDocumentSetResponse As ReferralNetWS.RegistryResponseType = referral.DeleteDocumentSet(ObjectID)
            If (deleteDocumentSetResponse.status.Equals("Success")) Then
            Else
                For Each error1 As ReferralNetWS.RegistryError In deleteDocumentSetResponse.RegistryErrorList.RegistryError


                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Marks the document set ObjectID as read through MarkDocumentSetRead, using empty
    ''' credentials.
    ''' </summary>
    Private Sub markAsReadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ObjectID As String = ""
        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        referral.ClientCredentials.UserName.UserName = ""
        referral.ClientCredentials.UserName.Password = ""

        Try

            Dim markAsReadResp As ReferralNetWS.RegistryResponseType = referral.MarkDocumentSetRead(ObjectID)
            If (markAsReadResp.status.Equals("Success")) Then


            Else
                For Each error1 As ReferralNetWS.RegistryError In markAsReadResp.RegistryErrorList.RegistryError

                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads a whole file into a byte array sized from FileInfo.Length; it returns Nothing on any
    ''' failure, such as a missing file or a length beyond Integer range where CInt throws, because
    ''' the Catch is empty.
    ''' </summary>
    Public Shared Function readByteArrayFromFile(ByVal fileName As String) As Byte()

        Dim buffer As Byte() = Nothing

        Try
            Dim fs As New FileStream(fileName, FileMode.Open, FileAccess.Read)

            Try
                Dim br As New BinaryReader(fs)
                Dim numBytes As Long

                Dim fi As New FileInfo(fileName)
                numBytes = fi.Length
                buffer = br.ReadBytes(CInt(numBytes))

            Finally
                ' Closing the FileStream in Finally releases the file even when reading fails; the
                ' BinaryReader is not closed separately.
                fs.Close()

            End Try

        Catch ex As Exception


        End Try

        Return buffer

    End Function


    ''' <summary>
    ''' Asks the service for its version with empty credentials and checks the status.
    ''' </summary>
    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        referral.ClientCredentials.UserName.UserName = ""
        referral.ClientCredentials.UserName.Password = ""

        Try


            Dim resp As RetrieveVersionResponseType = referral.RetrieveVersion
            If (resp.RegistryResponse.status.Equals("Success")) Then


            Else
                For Each error1 As ReferralNetWS.RegistryError In resp.RegistryResponse.RegistryErrorList.RegistryError


                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes a ReferralNet client, or aborts it when the close fails.
    ''' </summary>
    Private Shared Sub CloseClient(ByVal client As ICommunicationObject)
        ' Close can throw when the channel is faulted or times out; Abort then tears it down, so
        ' the caller's own result or exception is what propagates.
        Try
            client.Close()
        Catch
            client.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Asks the service for recipientId's public keys with the constructor credentials and returns
    ''' the first certificate flagged keyEncipherment, built from its Value; sendMessage encrypts
    ''' payloads to it.
    ''' </summary>
    Private Function fetchRecipientCert(ByVal recipientId As String) As X509Certificate2

        Dim referral As New ReferralNetWS.Referral_PortTypeClient(CURRENT_PORT)
        referral.ChannelFactory.Endpoint.Behaviors.Remove(Of ClientCredentials)()
        referral.ChannelFactory.Endpoint.Behaviors.Add(New CustomCredentials())
        ' This uses the instance's constructor credentials, not the username and password passed to
        ' sendMessage.
        referral.ClientCredentials.UserName.UserName = REFERRALNET_USER_ID
        referral.ClientCredentials.UserName.Password = REFERRALNET_USER_PASSWORD

        Dim recipientCert As X509Certificate2 = Nothing
        Try

            Dim recipientKeys As ReferralNetWS.RetrieveRecipientPublicKeysResponse = referral.RetrieveRecipientPublicKeys(recipientId)
            ' Certificates are examined in the order returned, and Exit For stops at the first
            ' keyEncipherment one, so later ones are ignored even if several qualify.
            If (recipientKeys.RegistryResponse.status.Equals("Success")) Then
                ' fetch only the keyEncipherment cert
                For Each certificate As ReferralNetWS.RetrieveRecipientPublicKeysResponseCertificate In recipientKeys.Certificate
                    If certificate.keyEncipherment Then
                        ' extract the hex data and convert it to 
                        recipientCert = New X509Certificate2(certificate.Value)
                        Exit For
                    End If
                Next
            Else
                For Each [error] As ReferralNetWS.RegistryError In recipientKeys.RegistryResponse.RegistryErrorList.RegistryError

                Next
            End If

        Catch ex As Exception
            ' Errors are shown to the user here and then rethrown, so the caller sees the real
            ' cause.
            MsgBox(ex.Message)
            ' Throw without an argument keeps the original stack trace, and the Finally still
            ' closes the client.
            Throw
        Finally
            CloseClient(referral)
        End Try


        ' This is Nothing when the status is not Success or when no certificate has
        ' keyEncipherment.
        Return recipientCert

    End Function

    '''''''''''''EDGE CASE RECIPIENT NOT FOUND ERROR MESSAFE()
    '
    'error1 Errorcode     Environment    Error Text
    'error4 FACILITY_ID   MISSING        '{0}' already exists in the document. Cannot add another.
    'error5 ARGUMENT      MISSING        '{0}' is required.
    'error6    UNIQUE_ID   INVALID -      Unique ID {0} does not match a subset that exists in the current Provider         context.
    'error7 FACILITY_ID   INVALID        Facility ID '{0}' is not valid.
    'error8    RECIPIENT   INVALID        The Recipient '{0}' could not be located.
    'error9    FILTER      NOT_SUPPORTED  The filter function {0} is not currently supported.
    'error10 FILTER        INVALID        The filter function {0} is not recognized
    'error11 UNIQUE_ID     INVALID        Unique ID {0} does not match an existing subset in the current Provider context.  '
    ''''

End Class
