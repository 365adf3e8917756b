#Region " Imports "

Imports vellaLix.MPBF
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

#End Region ' Imports

''' <summary>
''' Copies a document into the per-client folder under local document storage and adds a Contacts
''' row for it. It keeps the client GUID from the last SaveDocumentProcess call, so
''' SaveToNetworkLocation must be called afterwards on the same instance.
''' </summary>
Public Class ClientDocumentSave

#Region " Class Members "

    ''' <summary>
    ''' Set by SaveDocumentProcess and read by SaveToNetworkLocation, so the network copy goes to
    ''' the folder of the client last saved through this instance.
    ''' </summary>
    Private _clientGUID As Guid

#End Region ' Class Members

    ''' <summary>
    ''' Saves the Document record process.
    ''' </summary>
    ''' <param name="ClientGUID">The active client's GUID.</param>
    ''' <param name="CurrentDocumentLocation">The disk location of the document.</param>
    ''' <param name="DocumentDescriptionField">The subject of the message, or the user input description.</param>
    ''' <param name="ContactTypeID">The type of Contact being saved (Email, PhoneCall or a Document). Defaults to 'Letter'</param>
    ''' <returns>String containing the saved location of the file on local storage device.</returns>
    ''' <remarks>Because of the User Interface aspects of this class, it cannot be built on the principle of being stateless. 
    ''' It does, however, need to observe stateless behaviour: Any forms or user controls that call it must release it after use in order to
    ''' conserve the user's limited resources.</remarks>
    Public Function SaveDocumentProcess(ByVal ClientGUID As Guid, ByVal CurrentDocumentLocation As String, ByVal DocumentDescriptionField As String, _
                                  Optional ByVal ContactTypeID As ApplicationEnums.ContactType = ApplicationEnums.ContactType.Letter) As String
        ' The wait cursor is reset in Finally, and also before the copy-failure message box,
        ' because that box is shown before Finally runs.
        Cursor.Current = Cursors.WaitCursor
        Try

            Dim cds As ContactsDataSet
            Dim adp As IContactsDataAdapter

            cds = New ContactsDataSet
            adp = DataAdapterFactory.GetContactsDataAdapter
            Dim cr As ContactsDataSet.ContactsRow

            cr = cds.Contacts.NewContactsRow
            Dim NewFileSaveLocationOnLocalStorage As String
            Dim localDirectorySavePath As String
            Dim DestinationFileName As String

#Region " Save file to local document storage directory "

            localDirectorySavePath = MPLicense.Config.getDocumentStorageLocal

            ' Test for folder existence and create if necessary
            _clientGUID = ClientGUID
            ' Only the storage root is checked and created here. The client subfolder comes from
            ' NewFileName below.
            If Not My.Computer.FileSystem.DirectoryExists(localDirectorySavePath) Then
                My.Computer.FileSystem.CreateDirectory(localDirectorySavePath)
            End If

#Region " Code to handle duplicate file names "


            ' Do we have a file name in the LocalStoragePath? 
            '  Get file name and extension for CurrentFileName
            DestinationFileName = System.IO.Path.GetFileNameWithoutExtension(CurrentDocumentLocation)

            Dim ext As String = System.IO.Path.GetExtension(CurrentDocumentLocation)

            ' The path is joined by plain concatenation, so the leading backslash supplies the
            ' separator. For example, C:\In\Letter.doc gives "\{client guid}\Letter.doc". This
            ' relative form is what the record stores.
            Dim NewFileName As String = String.Format("\{0}\{1}{2}", _clientGUID, DestinationFileName, ext)

            ' The full path is joined by the system's separator, as the letter editor joins the letters it stores there.
            NewFileSaveLocationOnLocalStorage = IO.Path.Combine(localDirectorySavePath, _clientGUID.ToString, DestinationFileName & ext)

            ' A Letter already at its storage path is neither copied nor renamed, but it still
            ' gets a record. The comparison is an exact, case-sensitive string match.
            If (ContactTypeID = ApplicationEnums.ContactType.Letter) AndAlso (NewFileSaveLocationOnLocalStorage = CurrentDocumentLocation) Then

                'DoNothing here

            Else


                'Check that the filename hasn't already been taken
                '  If it has, add or increment a number
                Dim increment As Integer = 0
                ' Takes the first free name: Letter.doc, then Letter_1.doc, Letter_2.doc and so
                ' on. NewFileName carries the same suffix, so the record points at the file
                ' actually written.
                While My.Computer.FileSystem.FileExists(NewFileSaveLocationOnLocalStorage)
                    increment += 1
                    NewFileName = String.Format("\{0}\{1}_{2}{3}", _clientGUID, DestinationFileName, increment, ext)
                    NewFileSaveLocationOnLocalStorage = IO.Path.Combine(localDirectorySavePath, _clientGUID.ToString, String.Format("{0}_{1}{2}", DestinationFileName, increment, ext))
                End While

                'Save file to local storage location
                Try
                    ' With AllDialogs and ThrowException, a user cancel also raises an exception
                    ' and lands in the Catch below. No record is added in that case.
                    ' FileIO.FileSystem's own CopyFile: Mono's My.Computer.FileSystem hands this overload to CopyDirectory.
                    Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(CurrentDocumentLocation, NewFileSaveLocationOnLocalStorage, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
                Catch ex As Exception
                    Cursor.Current = Cursors.Default
                    XtraMessageBox.Show(String.Format("Copy of file to local storage failed{0}{0}{1}", vbCrLf, ex.Message), "File copy failed", MessageBoxButtons.OK)
                    ' Finally still runs after this Return.
                    Return CurrentDocumentLocation
                End Try

            End If

            Dim rowContact As ContactsDataSet.ContactsRow = cr

            With rowContact
                .ClientGUID = _clientGUID
                .ContactDate = Today
                .ContactTime = System.DateTime.Now
                .ContactTypeID = ContactTypeID
                .MessageDetail = DocumentDescriptionField
                ' Holds the path relative to the storage root, not the full path returned to the
                ' caller.
                .DocumentLocation = NewFileName
            End With

#End Region ' Code to handle duplicate file names

            cds.Contacts.AddContactsRow(cr)
            ' If Update throws, the copied file stays in storage without a record, and the caller
            ' gets the source path.
            adp.Update(cds)
            Return NewFileSaveLocationOnLocalStorage

#End Region ' Save file to local document storage directory

        Catch ex As Exception
            ' Execution falls through to return the source path. An in-place Letter returns that
            ' same path on success, so equality alone does not signal failure.
            XtraMessageBox.Show("CDS1 - Error saving files: " & ex.Message, "Save file error", _
                                System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
        Return CurrentDocumentLocation
    End Function

    ''' <summary>
    ''' Saves the current document to the network location.
    ''' </summary>
    ''' <param name="localSaveLocation"></param>
    ''' <remarks>Because of the User Interface aspects of this class, it cannot be built on the principle of being stateless. 
    ''' It does, however, need to observe stateless behaviour: Any forms or user controls that call it must release it after use in order to
    ''' conserve the user's limited resources.
    ''' </remarks>
    Public Sub SaveToNetworkLocation(ByVal localSaveLocation As String)
        ' Runs only for the network version.
        If Not MPLicense.Config.getIsNetworkVersion Then Exit Sub

        Dim networkSavePath As String
        Dim networkShareDocuments As String

        networkSavePath = MPLicense.Config.getDocumentStorageNetwork

        networkShareDocuments = networkSavePath

        If (IsDBNull(networkSavePath)) Then Exit Sub
        If (networkSavePath = String.Empty) Then Exit Sub


        ' Appends the "documents" subfolder unless the path already ends with it, ignoring case.
        ' For example, \\srv\share becomes \\srv\share\documents.
        If Not networkSavePath.ToLower.EndsWith("documents") Then
            networkSavePath = IO.Path.Combine(networkSavePath, "documents")
        End If

        ' The target is {client guid}\{file name}, taken from the local copy's name with any _n
        ' suffix kept.
        Dim fullFileName As String = String.Format("{0}\{1}", _clientGUID, My.Computer.FileSystem.GetName(localSaveLocation))

        networkSavePath = IO.Path.Combine(networkSavePath, fullFileName)
        ' Skips the copy when the network target is the local file itself, ignoring case.
        If networkSavePath.ToLower = localSaveLocation.ToLower Then Exit Sub

        ' Test for network folder existence
        If Not My.Computer.FileSystem.DirectoryExists(networkShareDocuments) Then
            ' This checks the configured share root, not the documents subfolder.
            Cursor.Current = Cursors.Default
            XtraMessageBox.Show("Network shared folder location not found" & vbCrLf & _
                                "Cannot save the file to the shared folder", _
                                    "Network location not available", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Restores the wait cursor, since the caller may still be working.
            Cursor.Current = Cursors.WaitCursor
            Exit Sub
        End If

        Try
            ' With OnlyErrorDialogs and DoNothing, a cancel in the error dialog returns without an
            ' exception.
            Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(localSaveLocation, networkSavePath, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            XtraMessageBox.Show(String.Format("Copying the file to your Shared Network folder failed{0}{0}{1}", vbCrLf, ex.Message), "File copy failed", MessageBoxButtons.OK)
            Cursor.Current = Cursors.WaitCursor
            Exit Sub
        End Try

    End Sub


End Class
