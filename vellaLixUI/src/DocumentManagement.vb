' Works out where client documents and shared resource files are stored, locally and on the
' network, and opens them either in the main form's letter editor or through the shell. It also
' lets the user pick a file and copies resource files into client folders, logging each copy as a
' database record. OpenEditDocument and OpenEditResource check a permission on the open "MainForm"
' window and then hand off to OpenDocument. OpenDocument tries the local store first and moves to
' the network store only when the application reports being online. GetResourceFolder is the
' shared path builder for the open and copy routines, and most failures are shown in message boxes
' rather than thrown.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports MPLicense

Module DocumentManagement

    Enum TypeOfFileToOpen
        Document
        Resource
    End Enum

    ''' <summary>
    ''' Reads the stored folder through Config and falls back to the user's My Documents folder when
    ''' the value is null or empty, so the file dialog always gets a starting directory.
    ''' </summary>
    Public ReadOnly Property LastUsedFolder() As String
        Get
            Dim strFolder As String = Config.GetRegistryValue("LastUsedFolder")
            If String.IsNullOrEmpty(strFolder) Then
                Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                Return strFolder
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only the exact string "Remote" selects the network root; "Local" or any other value selects
    ''' the local root. For example, with local root "D:\Docs", a client guid gives
    ''' "D:\Docs\&lt;guid&gt;\Resources", while Guid.Empty gives "D:\Docs\Resources", the folder
    ''' shared by the whole system.
    ''' </summary>
    Public Function GetResourceFolder(ByVal ClientGUID As Guid, ByVal LocalOrRemote As String) As String

        Select Case LocalOrRemote

            Case "Remote"
                If Guid.Empty.Equals(ClientGUID) OrElse IsNothing(ClientGUID) Then  ' Resource is associated with the System
                    Return String.Format("{0}\{1}", Config.getDocumentStorageNetwork, "Resources")
                Else
                    Return String.Format("{0}\{1}\{2}", Config.getDocumentStorageNetwork, ClientGUID, "Resources")
                End If

            Case Else
                If Guid.Empty.Equals(ClientGUID) OrElse IsNothing(ClientGUID) Then  ' Resource is associated with the System
                    Return String.Format("{0}\{1}", Config.getDocumentStorageLocal, "Resources")
                Else
                    Return String.Format("{0}\{1}\{2}", Config.getDocumentStorageLocal, ClientGUID, "Resources")
                End If
        End Select

    End Function

    Public Sub OpenEditDocument(ByVal FilePath As String, ByVal ClientGUID As Guid)
        Try
            If Not String.IsNullOrEmpty(FilePath) Then
                ' Exits silently when the permission check fails. If no form named MainForm is
                ' open, the cast yields Nothing, the call throws, and the Catch below reports it.
                If Not CType(My.Application.OpenForms("MainForm"), vellaLix.UI.MainForm).PermittedToRun(1019, False) Then Exit Sub
                OpenDocument(TypeOfFileToOpen.Document, FilePath, ClientGUID)
            End If

        Catch ex As Exception
            XtraMessageBox.Show("Error opening file" & vbNewLine & "Error msg: " & ex.Message, "Unable to open file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub OpenEditResource(ByVal FilePath As String, ByVal ClientGUID As Guid)
        Try
            If Not String.IsNullOrEmpty(FilePath) Then
                ' Same flow as OpenEditDocument, but with a different permission code and with the
                ' file treated as a resource.
                If Not CType(My.Application.OpenForms("MainForm"), vellaLix.UI.MainForm).PermittedToRun(1029, False) Then Exit Sub

                OpenDocument(TypeOfFileToOpen.Resource, FilePath, ClientGUID)
            End If

        Catch ex As Exception
            XtraMessageBox.Show("Error opening file" & vbNewLine & "Error msg: " & ex.Message, "Unable to open file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Try to open via local storage, then, if online, via network storage
    ''' </summary>
    Private Sub OpenDocument(ByVal type As TypeOfFileToOpen, ByVal strDocLocation As String, ByVal ClientGUID As Guid)
        'need to first try to open via LOCAL store
        'if fails, then try remote store ONLY IF ONLINE

        Dim strDocument, strStorageRoot As String

        strStorageRoot = Config.getDocumentStorageLocal

        If type = TypeOfFileToOpen.Resource Then
            strStorageRoot = GetResourceFolder(ClientGUID, "Local")
            ' Resources keep only the file name, so any folder part of strDocLocation is dropped.
            ' Documents instead append strDocLocation directly to the root, so "\Clients\a.doc" on
            ' root "D:\Docs" becomes "D:\Docs\Clients\a.doc".
            strDocument = Path.Combine(strStorageRoot, Path.GetFileName(strDocLocation))
        Else
            strDocument = strStorageRoot & strDocLocation
        End If

        If Not File.Exists(strDocument) Then
            ' When offline, the message is shown but the method carries on. For documents
            ' strStorageRoot keeps its local value, so the recheck below tests the same path again
            ' and the second not-found message follows.
            If My.MyApplication.Online Then
                Select Case type
                    Case TypeOfFileToOpen.Document : strStorageRoot = Config.getDocumentStorageNetwork
                    Case TypeOfFileToOpen.Resource : strStorageRoot = GetResourceFolder(ClientGUID, "Remote")
                End Select
            Else
                XtraMessageBox.Show("File not found in the document location specified in Options > Documents" & ControlChars.CrLf & "Currently not connected to your Network Shared folder so cannot check there.", "Error retrieving file", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Rebuilds the path with the same rules as above, now against whichever root was
            ' chosen for the second attempt.
            If type = TypeOfFileToOpen.Resource Then
                strDocument = Path.Combine(strStorageRoot, Path.GetFileName(strDocLocation))
            Else
                strDocument = strStorageRoot & strDocLocation
            End If

            If Not File.Exists(strDocument) Then
                XtraMessageBox.Show("File not found in either the Local or Network document locations specified in Options > Documents", "Error retrieving file", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        Try
            ' Only these four extensions get the choice of editors; every other extension goes
            ' straight to the shell.
            Select Case My.Computer.FileSystem.GetFileInfo(strDocument).Extension
                Case ".doc", ".docx", ".txt", ".rtf"
                    ' Yes loads the file into the main form's letter editor, No opens it with its
                    ' associated program, and Cancel matches neither case, so nothing opens.
                    Select Case XtraMessageBox.Show("Yes = Open file in vellaLix Letter Editor" & ControlChars.NewLine & _
                        "No = Open file in Word" & ControlChars.NewLine & _
                        "Cancel - do not open file", "Open file in vellaLix?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        Case DialogResult.Yes
                            CType(My.Application.OpenForms("MainForm"), vellaLix.UI.MainForm).LoadLetter(strDocument, ClientGUID)
                        Case DialogResult.No
                            OpenDocumentExternally(strDocument)
                    End Select
                Case Else
                    OpenDocumentExternally(strDocument)
            End Select

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error retrieving file", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Public Sub OpenDocumentExternally(ByVal _fileLocation As String)
        ' Starts the file by its path, so the shell opens it with whatever program is associated
        ' with it. Exceptions are not caught here; the call inside OpenDocument sits within that
        ' method's Try.
        System.Diagnostics.Process.Start(_fileLocation)
    End Sub

    Public Function SelectFileForTask(ByVal TemplateOrTask As String) As String
        Dim MyOpenFileDialog As New OpenFileDialog
        ' Sentinel returned when the dialog is cancelled or no file name comes back, so callers
        ' must test for "NORESULT" rather than for an empty string.
        SelectFileForTask = "NORESULT"

        With MyOpenFileDialog
            .InitialDirectory = LastUsedFolder
            .Multiselect = False
            .FileName = ""
            .Filter = "All files (*.*)|*.*"
            .Title = "Please select a file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False

            If .ShowDialog = System.Windows.Forms.DialogResult.OK _
            And .FileName <> "" Then
                ' Saves the chosen file's directory under the current user's registry hive as
                ' LastUsedFolder, so the next dialog can start from there.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix", "LastUsedFolder", My.Computer.FileSystem.GetFileInfo(.FileName).DirectoryName)
                Return .FileName
            End If
        End With

    End Function

    Public Function CopyFileToResources(ByVal File As String) As Boolean
        Dim strResourceFolder As String
        Dim blRC As Boolean = False
        ' Copies always go to the system-wide local Resources folder, which is created if missing.
        strResourceFolder = GetResourceFolder(Guid.Empty, "Local")

        If Not Directory.Exists(strResourceFolder) Then
            Directory.CreateDirectory(strResourceFolder)
        End If

        Try
            ' This CopyFile overload does not overwrite, so an existing file of the same name
            ' throws. The Catch shows the message and the function returns False.
            My.Computer.FileSystem.CopyFile(File, Path.Combine(strResourceFolder, My.Computer.FileSystem.GetName(File)))
            blRC = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "File cannot be copied", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return blRC
    End Function

    Public Function CopyResourceFileToClient(ByVal ClientGUID As Guid, ByVal File As String) As Boolean

        Dim fileTo As String
        Dim blRC As Boolean = False

        Dim pathResources As String = GetResourceFolder(ClientGUID, "Local")

        If Not Directory.Exists(pathResources) Then
            Directory.CreateDirectory(pathResources)
        End If

        Dim filename As String = Path.GetFileName(File)
        fileTo = Path.Combine(pathResources, filename)

        ' If the client already has the file, the function returns True at once: nothing is copied
        ' and no Contacts record is added.
        If My.Computer.FileSystem.FileExists(fileTo) Then
            Return True
        End If

        Try
            ' When the given path is missing, the code looks first in the system local Resources
            ' folder and then in the system remote one. If neither has the file, File keeps the
            ' missing path and the copy below throws, so the function returns False.
            If Not My.Computer.FileSystem.FileExists(File) Then
                Dim lclResources As String = GetResourceFolder(Guid.Empty, "Local")
                Dim fileFromLocal As String = Path.Combine(lclResources, filename)
                If My.Computer.FileSystem.FileExists(fileFromLocal) Then
                    File = fileFromLocal
                Else
                    Dim remResources As String = GetResourceFolder(Guid.Empty, "Remote")
                    Dim fileFromRemote As String = Path.Combine(remResources, filename)
                    If My.Computer.FileSystem.FileExists(fileFromRemote) Then
                        File = fileFromRemote
                    End If
                End If
            End If

            ' AllDialogs shows the Windows copy dialogs. Cancelling throws, so the method returns
            ' False and no Contacts record is written.
            ' FileIO.FileSystem's own CopyFile: Mono's My.Computer.FileSystem hands this overload to CopyDirectory.
            Microsoft.VisualBasic.FileIO.FileSystem.CopyFile(File, fileTo, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)

            'add a record to Contacts to show the movement of the file
            Using uow As New UnitOfWork(XpoDefault.DataLayer)

            ' Logs the copy against the client, which is looked up by its guid within the same
            ' unit of work that commits the record.
            Dim ObjContact As New Data.Contacts(uow)
            With ObjContact
                .Client = uow.GetObjectByKey(Of Data.Client)(ClientGUID)

                ' Stores a relative path such as "\Resources\a.pdf", not the full client folder
                ' path.
                .DocumentLocation = "\Resources\" & filename
                .ContactDate = Today
                .ContactTime = Now
                .MessageDetail = filename
                .ContactTypes = uow.GetObjectByKey(Of Data.ContactTypes)(4)
            End With

            ' Persists the new record; the Using block then disposes the unit of work.
            uow.CommitChanges()
            End Using

            ' Set only after the commit succeeds. A database failure therefore also returns False,
            ' even though the file has already been copied.
            blRC = True
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "File cannot be copied", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return blRC
    End Function


End Module
