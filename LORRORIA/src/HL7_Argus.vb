' Connects to Argus through its API component, reads the Argus address book and sends reports
' through it. ConnectToArgusDB starts the API first and only then the database. The address book
' is read as XML into a DataSet cached in a field, which CheckArgusAddresses and FindArgusUser
' scan and load on first use. SendWrappedMessage refuses to send unless every recipient is in that
' cache. It then rewrites the recipients into display form, labels each attachment by extension,
' passes everything to the API and reads its XML reply for an error.
Imports ArgusAPILib
Imports System.Xml
Imports System.Data.sqlclient
Imports vellaLix.MPBF

Public Class HL7_Argus

    ''' <summary>
    ''' Created once in the constructor and used by every method, so connection state lasts for the
    ''' life of the instance.
    ''' </summary>
    Dim _argusCom As ArgusAPI_V5
    Dim _xr As XmlTextReader
    ''' <summary>
    ''' Cached address book, Nothing until FillListOfAddresses runs; lookups scan its first table
    ''' and expect columns such as Mail, DisplayName, ProviderNumber, Surname and GivenName.
    ''' </summary>
    Dim _argusAddresses As DataSet
  
    Public Sub New()
        _argusCom = New ArgusAPI_V5
    End Sub

    ''' <summary>
    ''' Connects to the Argus database using settings in the config.xml file
    ''' </summary>
    ''' <returns>
    ''' Returns "" if Argus connectino is succesul, or an erro message if not
    ''' </returns>
    Public Function ConnectToArgusDB() As String

        Dim tmpMsg As String

        ' Any message from the API step is returned as is, and the database step is skipped.
        tmpMsg = ConnectToArgus()
        If tmpMsg <> String.Empty Then
            Return tmpMsg
        End If

        ' One connect attempt is made to the database named Argus with the configured computer
        ' name and password; a non-zero code becomes a message quoting it, and an empty string
        ' means success.
        If _argusCom.isConnected = False Then

            Dim serverComputer As String = MPLicense.Config.getArgusDBComputerName 
            Dim argusDatabase As String = "Argus"
            Dim argusPassword As String = MPLicense.Config.getArgusDBPassword 
            Dim iretCode As Integer = _argusCom.connectToDatabase(serverComputer, argusDatabase, argusPassword)

            If iretCode <> 0 Then
                tmpMsg = String.Format("Unable to connect to Argus database - Please check Argus details in Options (Error: {0})", iretCode)
            End If
        Else
            ' When already connected, the address book is reloaded so later checks and searches
            ' see current entries.
            FillListOfAddresses()
        End If
        Return tmpMsg
    End Function

    Private Sub FillListOfAddresses()

        ' Requests all entries with the listed fields; ReadXml turns the XML reply into tables in
        ' a new DataSet, replacing any earlier cache.
        Dim tmpXML As String = _argusCom.listAddressBookEntries("ALL", "DisplayName,Surname,GivenName,Title,Mail,ProviderNumber,TelephoneNumber,FacsimileTelephoneNumber,PhysicalDeliveryOfficeName, Street, PostalAddress,ArgusEnabled, Organisation,  PrescriberNumber ", False, "")
        Dim sr As New IO.StringReader(tmpXML)
        _xr = New XmlTextReader(sr)
        _xr.XmlResolver = Nothing

        _argusAddresses = New DataSet
        _argusAddresses.ReadXml(_xr)

    End Sub

    Private Function ConnectToArgus() As String
        Dim iErrorCode As Integer

        ' The API is started only when its JVM is not running; otherwise iErrorCode keeps its
        ' default 0 and the result is an empty string.
        Dim bJVMRunning As Boolean = _argusCom.JVMRunning
        If bJVMRunning = False Then
            iErrorCode = _argusCom.connectToAPI
        End If
        ' Known return codes map to fixed messages, with -101 and -410 sharing the one used for
        ' -1; any other non-zero code is reported with its number.
        Select Case iErrorCode
            Case 0
                Return ""
            Case -1
                Return "Unable to connect to the Argus API - Please check that the Argus Client is installed on this computer"
            Case -2
                Return "Argus Error: Thread detached from the VM - Please restart your computer and try again"
            Case -3
                Return "Argus Error: JNI Version Error - Please ensure that Java is installed on this computer."
            Case -4
                Return "Argus Error: Not enough memory - please contact vellaLix Support"
            Case -5
                Return "Argus Error: JVM already Created - please contact vellaLix Support"
            Case -6
                Return "Argus Error: Invalid Arguments- please contact vellaLix Support"
            Case -101, -410
                Return "Unable to connect to the Argus API - Please check that the Argus Client is installed on this computer"
            Case Else
                Return String.Format("Undocumented Argus Error {0} - please contact vellaLix Support", iErrorCode)
        End Select

    End Function

    ''' <summary>
    ''' Checks list of addresses to see if they are in the argus address book
    ''' </summary>
    ''' <returns>Message about any addresses not in Argus, or empty string if all are in Argus</returns>
    Private Function CheckArgusAddresses(ByVal EmailAddresses As String) As String
        Dim tmpStr As String
        ' An empty or Nothing list returns an error message at once, so it can never pass as an
        ' empty success string.
        If Len(EmailAddresses) = 0 Then
            Return "Error: No Email Addresses selected"
        End If

        Dim argusaddress() As String = EmailAddresses.Split(",")
        Dim isInAddressBook As Boolean

        Dim tmpAddress As String

        Dim tmpDataRow As DataRow

        tmpStr = ""

        'If we have not read the argus addresses before, do so
        If IsNothing(_argusAddresses) OrElse _argusAddresses.Tables.Count = 0 Then

            FillListOfAddresses()
        End If

        'Loop through all the recipients
        For Each tmpAddress In argusaddress
            isInAddressBook = False
            ' Each recipient is matched against Mail without regard to case, and the scan stops at
            ' the first match; pieces are not trimmed, and an empty piece, e.g. from a trailing
            ' comma, never matches and is reported.
            For Each tmpDataRow In _argusAddresses.Tables(0).Rows()
                If tmpAddress.Length > 0 AndAlso tmpDataRow.Item("Mail").ToString.ToLower = tmpAddress.ToLower Then
                    isInAddressBook = True
                    Exit For
                End If
            Next


            If Not isInAddressBook Then

                ' Each unknown address appends one line ending in CR LF, so any non-empty result
                ' means at least one address is missing.
                tmpStr = String.Format("{0}Email address '{1}' was not found in your Argus Address book. Please add it to Argus before attempting to send." + ControlChars.CrLf _
                             , tmpStr, tmpAddress)

            End If
        Next

        Return tmpStr

    End Function
#Region "Send Message"
    ''' <summary>
    ''' Sends a report message to 1:many recipients, including all attachments, to Argus
    ''' </summary>
    ''' <returns> "OK" or an error message</returns>
    Public Function SendWrappedMessage(ByVal SenderName As String, ByVal SenderEmail As String, ByVal SubjectLine As String, ByVal PatientTitle As String, ByVal PatientFirstName As String, ByVal PatientLastName As String, ByVal PatientDateOfBirth As String, ByVal Reference As String, ByVal DocumentTitle As String, ByVal ReportDate As String, ByVal RecipientEmails As String, ByVal RecipientNames As String, ByVal AttachmentFilePaths As String) As String
        Dim report As String
        Dim xmlDoc As XmlDocument
        Dim errorNodes As XmlNodeList

        'Check addresses 
        Dim tmpStr As String = CheckArgusAddresses(RecipientEmails)
        If Len(tmpStr) > 0 Then
            Return tmpStr
        End If

        ' Each name is paired with the address at the same place in its comma-separated list. For
        ' example, names "A B,C D" and addresses "a@x,c@x" give "A B" <a@x>,"C D" <c@x>. An address past
        ' the last name gets an empty name.
        Dim recipientNameList() As String = RecipientNames.Split(",")
        Dim recipientList() As String = RecipientEmails.Split(",")
        For i As Integer = 0 To recipientList.Length - 1
            recipientList(i) = String.Format("""{0}"" <{1}>", If(i < recipientNameList.Length, recipientNameList(i), ""), recipientList(i))
        Next
        RecipientEmails = String.Join(",", recipientList)

        'Get Segment label
        Dim SegmentLabel As String
        SegmentLabel = GetSegmentLabels(AttachmentFilePaths)
        ' Both the display-form addresses and the original names are passed on; the reply is an
        ' XML string.
        report = _argusCom.addArgusWordDocument(SenderName, SenderEmail, SubjectLine, "Sent from vellaLix", PatientTitle, PatientFirstName, PatientLastName, PatientDateOfBirth, Reference, DocumentTitle, ReportDate, RecipientEmails, RecipientNames, AttachmentFilePaths, SegmentLabel, True, False, 1, 86400, -7, "")
        xmlDoc = New XmlDocument
        xmlDoc.XmlResolver = Nothing
        xmlDoc.LoadXml(report)

        errorNodes = xmlDoc.GetElementsByTagName("error")

        ' Only the first 'error' element is read: non-empty text is returned as the failure, and
        ' empty text yields OK.
        If errorNodes(0).InnerText.Length > 0 Then

            Return errorNodes(0).InnerText

        Else

            Return "OK"

        End If

    End Function
    ''' <summary>
    ''' For each attachment file, set the corresponding segment labels.
    ''' </summary>
    Private Function GetSegmentLabels(ByVal attachmentFilePaths As String) As String
        Dim fileCollection() As String
        Dim attachmentFilePath As String
        Dim attachmentFileName As String
        Dim fileExtension As String
        Dim length As Integer
        Dim label As String = ""

        If Len(attachmentFilePaths) > 0 Then
            ' Each extension is the text after the last dot, upper-cased, so
            ' 'C:\r\letter.pdf*C:\r\scan.jpg' gives 'PDF Document,JPG Document'.
            fileCollection = attachmentFilePaths.Split("*"c)
            For Each attachmentFilePath In fileCollection
                attachmentFileName = attachmentFilePath
                ' InStrRev gives 0 when there is no dot, which makes length the whole name, so the
                ' whole path upper-cased becomes the label text.
                length = Len(attachmentFileName) - InStrRev(attachmentFileName, ".", -1, CompareMethod.Binary)
                fileExtension = Right(attachmentFileName, length)
                If Len(label) > 0 Then
                    label = label & ","
                End If
                label = label & UCase(fileExtension) & " Document"
            Next
        End If

        Return label
    End Function

#End Region

    Public Function FindArgusUser(ByVal searchTerm As String) As DataTable
        Dim SearchResult As New DataSet
        ' Lower-casing both sides makes the substring search case-insensitive; an empty term is
        ' contained in every value, so it returns all rows.
        Dim tmpSearchTerm As String = searchTerm.ToLower

        If IsNothing(_argusAddresses) Then
            FillListOfAddresses()
        End If

        ' Clone copies the tables' structure without rows, giving an empty table with the same
        ' columns to import matches into.
        SearchResult = _argusAddresses.Clone

        ' Fields are tried in the order DisplayName, Mail, ProviderNumber, Surname, GivenName; the
        ' ElseIf chain imports a row at most once even when several fields match.
        For Each DR As DataRow In _argusAddresses.Tables(0).Rows()
            If DR.Item("DisplayName").ToString.ToLower.Contains(tmpSearchTerm) Then
                SearchResult.Tables(0).ImportRow(DR)
            ElseIf DR.Item("Mail").ToString.ToLower.Contains(tmpSearchTerm) Then
                SearchResult.Tables(0).ImportRow(DR)
            ElseIf DR.Item("ProviderNumber").ToString.ToLower.Contains(tmpSearchTerm) Then
                SearchResult.Tables(0).ImportRow(DR)

            ElseIf DR.Item("Surname").ToString.ToLower.Contains(tmpSearchTerm) Then
                SearchResult.Tables(0).ImportRow(DR)
            ElseIf DR.Item("GivenName").ToString.ToLower.Contains(tmpSearchTerm) Then
                SearchResult.Tables(0).ImportRow(DR)

            End If
        Next


        Return SearchResult.Tables(0)

    End Function
End Class
