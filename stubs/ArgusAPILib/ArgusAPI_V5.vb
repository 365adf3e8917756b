' Stand-in for ArgusAPILib, the API of the Argus secure-messaging client. The client (a Java program with
' its own database) is a host these machines lack: the API answers as on a computer without it, with an
' empty address book and an error for every send.
Namespace ArgusAPILib

    Public Class ArgusAPI_V5
        Public Function JVMRunning() As Boolean
            Return False
        End Function

        ''' <summary>-1: the API cannot be reached.</summary>
        Public Function connectToAPI() As Integer
            Return -1
        End Function

        Public Function isConnected() As Boolean
            Return False
        End Function

        Public Function connectToDatabase(serverComputer As String, database As String, password As String) As Integer
            Return -1
        End Function

        ''' <summary>The address book as XML: no entries.</summary>
        Public Function listAddressBookEntries(filter As String, fields As String, includeDisabled As Boolean, searchText As String) As String
            Return "<AddressBook />"
        End Function

        ''' <summary>The send's result as XML; its error element says why nothing was sent.</summary>
        Public Function addArgusWordDocument(senderName As String, senderEmail As String, subject As String, body As String,
                                             patientTitle As String, patientFirstName As String, patientLastName As String,
                                             patientDateOfBirth As String, reference As String, documentTitle As String,
                                             reportDate As String, recipientEmails As String, recipientNames As String,
                                             attachmentFilePaths As String, segmentLabels As String, encrypt As Boolean,
                                             requestReceipt As Boolean, priority As Integer, expirySeconds As Integer,
                                             timeZoneOffset As Integer, options As String) As String
            Return "<result><error>The Argus client is not installed on this computer.</error></result>"
        End Function
    End Class

End Namespace
