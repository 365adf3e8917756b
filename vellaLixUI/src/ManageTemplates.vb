' Shows the .doc, .docx and .rtf letter templates found in the configured template folder in a
' grid, where the user can rename them, flag them for deletion, add new ones or upgrade one to the
' current Word format. LoadTemplateList rebuilds the bound table dt and keeps a snapshot in
' dtCopy. On Update the two tables are matched by Id to find renamed rows, and then flagged rows
' are deleted one by one after confirmation. Adding a file and upgrading a template act on disk at
' once, and adding reloads the list.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class ManageTemplates

    Private Sub ManageTemplates_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadTemplateList()
    End Sub

    ''' <summary>
    ''' dt is bound to the grid and takes the user's edits, while dtCopy is the snapshot from the
    ''' same load that renames are detected against. Both are replaced on every LoadTemplateList.
    ''' </summary>
    Private dt As DataTable
    Private dtCopy As DataTable

    ''' <summary>
    ''' LoadTemplateList fills rows by column index 0 to 4 and btnUpdate_Click reads them by name,
    ''' so the order and the names here must stay in step.
    ''' </summary>
    Private Sub CreateDataTable()
        dt = New DataTable

        With dt
            .Columns.Add("Id", GetType(Integer))
            .Columns.Add("FilePath", GetType(String))
            .Columns.Add("FileName", GetType(String))
            .Columns.Add("Extension", GetType(String))
            .Columns.Add("DeleteTemplate", GetType(Boolean))
        End With
    End Sub

    Private Sub LoadTemplateList()

        CreateDataTable()
        Dim files As String()
        Dim sPath As String = My.Application.LANNEVEL.TemplateLocation
        Dim lid As Integer
        ' With no template location set, the UserFiles folder is used and saved as the location.
        ' If that is empty too, the method returns before the grid is bound.
        If sPath = String.Empty Then
            Dim sDefault As String = My.Application.LANNEVEL.UserFiles
            If String.Empty.Equals(sDefault) Then
                XtraMessageBox.Show("Letter Template location not set - Please select the location of your vellaLix Letter Templates in the Options window", "Template Location not set", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                My.Application.LANNEVEL.TemplateLocation = sDefault
                sPath = sDefault
            End If
        End If
        ' A location that is set but no longer exists gets the same message.
        If Not Directory.Exists(sPath) Then
            XtraMessageBox.Show("Letter Template location not set - Please select the location of your vellaLix Letter Templates in the Options window", "Template Location not set", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        files = Directory.GetFiles(sPath, "*.*", SearchOption.TopDirectoryOnly)

        ' Ids start at 1 and count only the files that are kept. For a.doc, b.txt and c.rtf, the
        ' Ids are 1 and 2, and b.txt uses none. Ids are only meaningful within one load.
        lid = 1
        For Each file As String In files
            ' The match ignores case, so "X.DOCX" is listed. Because Or is used, all three tests
            ' always run.
            If file.EndsWith(".doc", StringComparison.OrdinalIgnoreCase) Or file.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Or file.EndsWith(".rtf", StringComparison.OrdinalIgnoreCase) Then
                Dim fname As String = Path.GetFileNameWithoutExtension(file)
                Dim ext As String = Path.GetExtension(file)
                Dim dr As DataRow = dt.NewRow
                dr(0) = lid
                dr(1) = file
                dr(2) = fname
                dr(3) = ext
                dr(4) = False
                lid += 1
                dt.Rows.Add(dr)
            End If
        Next
        ' The copy is separate from dt, so later grid edits in dt leave this baseline unchanged.
        dtCopy = dt.Copy
        GridControl1.DataSource = dt

    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16
        Me.SizeGripStyle = Windows.Forms.SizeGripStyle.Show

        btnAdd.Image = My.Resources.add_16
        btnUpdate.Image = My.Resources.ok_16
        btnCancel.Image = My.Resources.cancel_16

    End Sub

    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        ' Each row is matched to its snapshot row by Id, and the file is renamed only when the
        ' FileName text changed. The stored extension is always added back, so "Letter.docx"
        ' edited to "Reply" becomes folder\Reply.docx.
        For Each dr As DataRow In dt.Rows
            For Each drc As DataRow In dtCopy.Rows
                If dr("Id").Equals(drc("Id")) Then
                    If Not dr("FileName").Equals(drc("FileName")) Then     ' Rename the file
                        Dim originalName As String = String.Empty
                        Try
                            originalName = CType(dr("FilePath"), String)
                            Dim folder As String = Path.GetDirectoryName(originalName)
                            Dim newName As String = CType(dr("FileName"), String) + CType(dr("Extension"), String)
                            newName = Path.Combine(folder, newName)
                            ' The copy followed by a delete acts as a move. File.Copy throws if
                            ' the target name already exists, so no existing file is replaced and
                            ' the original stays. If only the delete fails, both files remain and
                            ' FilePath keeps the old path.
                            File.Copy(originalName, newName)
                            File.Delete(originalName)
                            ' Updating FilePath lets the delete pass below reach a row that was
                            ' both renamed and flagged.
                            dr("FilePath") = newName
                        Catch ex As Exception
                            XtraMessageBox.Show("Error renaming " + originalName + vbNewLine + ex.Message, "File rename", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            Next
        Next

        Dim logId As Guid
        For Each dr As DataRow In dt.Rows
            ' Deletion runs after all renames. Each flagged row is confirmed on its own, and
            ' Cancel is the default button.
            If dr("DeleteTemplate").Equals(True) Then   ' Delete the file
                Try
                    Dim result As DialogResult = XtraMessageBox.Show("You are about to delete template '" + CType(dr("FileName"), String) + "'. Do you wish to continue?", "Confirm Deletion", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                    If result = Windows.Forms.DialogResult.OK Then
                        File.Delete(CType(dr("FilePath"), String))
                        vellaLix.MPBF.Logger.Log("Templates", "D", logId, "Template deleted: " + CType(dr("FilePath"), String))
                    End If

                Catch ex As Exception
                    XtraMessageBox.Show("Error deleting " + CType(dr("FilePath"), String) + vbNewLine + ex.Message, "File rename", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Next

        ' The form closes even when some renames or deletions failed, and the list is not
        ' reloaded.
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Dim openFileDialog1 As New Windows.Forms.OpenFileDialog()
        Dim sFile As String = ""
        Try
            With openFileDialog1
                .InitialDirectory = LastUsedFolder
                .Multiselect = False
                .FileName = ""
                .Filter = "Word document files (*.doc;*.docx)|*.doc;*.docx"
                .Title = "Please select a file..."
                .SupportMultiDottedExtensions = False
                .ShowReadOnly = False
                .ShowHelp = False

                ' Because And is used, the file name test runs even after the dialog is cancelled,
                ' when FileName stays empty.
                If (.ShowDialog() = Windows.Forms.DialogResult.OK And Not .FileName = "") Then
                    sFile = .FileName
                    ' The folder of the chosen file is stored in HKCU so the next dialog opens
                    ' there, read back through LastUsedFolder.
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix", "LastUsedFolder", My.Computer.FileSystem.GetFileInfo(.FileName).DirectoryName)
                    ' The file keeps its name in the template folder. An existing file with that
                    ' name makes File.Copy throw, which is reported below.
                    File.Copy(sFile, Path.Combine(My.Application.LANNEVEL.TemplateLocation, Path.GetFileName(sFile)))
                End If
            End With
        Catch ex As Exception
            XtraMessageBox.Show("Error saving " + sFile + vbNewLine + ex.Message, "File rename", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The reload runs after success, cancel or error alike, and it rebuilds dt, which drops
        ' any unsaved renames or delete flags.
        LoadTemplateList()

    End Sub


    Private ReadOnly Property LastUsedFolder As String
        Get
            ' A missing or empty registry value falls back to the user's Documents folder.
            Dim res As String = MPLicense.Config.GetRegistryValue("LastUsedFolder")
            If String.IsNullOrEmpty(res) Then
                Return My.Computer.FileSystem.SpecialDirectories.MyDocuments
            Else
                Return res
            End If
        End Get
    End Property

    Private Sub btnUpgrade_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnUpgrade.ButtonClick
        ' The path comes from the focused grid row, not from the row whose button was pressed.
        Dim sTemplateFileName As String = CStr(gvTemplates.GetFocusedRowCellValue(colDocumentPath))

        Dim registryKey As Microsoft.Win32.RegistryKey
        Dim bHasWord As Boolean = False
        ' Word is taken as installed if either the 14.0 or the 12.0 InstallRoot key opens. The
        ' 14.0 key is tried first.
        registryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Office\\14.0\\Word\\InstallRoot", False)
        If Not IsNothing(registryKey) Then
            bHasWord = True
        Else
            registryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Office\\12.0\\Word\\InstallRoot", False)
            If Not IsNothing(registryKey) Then
                bHasWord = True
            End If
        End If
        If Not IsNothing(registryKey) Then registryKey.Close()
        If bHasWord Then

            Dim response As DialogResult = XtraMessageBox.Show("This will update your template to the current Word version on your computer." + vbNewLine + "Proceed?", "Upgrade", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            If response = Windows.Forms.DialogResult.OK Then
                MainForm.ShowNewWaitDialog("Processing " + My.Computer.FileSystem.GetFileInfo(sTemplateFileName).Name)
                Try
                    ' Paths containing "~" and files ending in "blank.docx" are skipped. Of the
                    ' rest, only .docx files are opened, so .doc and .rtf templates pass through
                    ' unchanged.
                    If sTemplateFileName.Contains("~") = False AndAlso (sTemplateFileName.ToLower.EndsWith("blank.docx") = False) Then
                        If sTemplateFileName.ToLower.EndsWith(".docx") = True Then
                            Dim oWord As Microsoft.Office.Interop.Word.Application
                            oWord = New Microsoft.Office.Interop.Word.Application
                            Dim oDoc As Microsoft.Office.Interop.Word.Document = oWord.Documents.Open(sTemplateFileName, , , False, , , , , , , , False)
                            oDoc.Activate()
                            Dim wdComp As Microsoft.Office.Interop.Word.WdCompatibilityMode = CType(oDoc.CompatibilityMode, Microsoft.Office.Interop.Word.WdCompatibilityMode)
                            ' The document is saved and all documents are closed only when its
                            ' compatibility mode is not already current.
                            If wdComp <> Microsoft.Office.Interop.Word.WdCompatibilityMode.wdCurrent Then
                                oDoc.SetCompatibilityMode(Microsoft.Office.Interop.Word.WdCompatibilityMode.wdCurrent)
                                oWord.Documents.Save(True)
                                oWord.Documents.Close()

                            End If
                            ' Word is quit without saving and its COM object released, and the
                            ' GC.Collect below helps free the remaining COM references.
                            oWord.Quit(Microsoft.Office.Interop.Word.WdSaveOptions.wdDoNotSaveChanges)
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(oWord)
                        End If
                    End If
                Catch ex As Exception

                End Try
                ' Any exception during the conversion is swallowed by the empty Catch, so the wait
                ' dialog shown above is still hidden here.
                GC.Collect()
                MainForm.HideNewWaitDialog()
            End If

        Else
            XtraMessageBox.Show("The Upgrade process requires that Word 2007 or 2010 is installed on your computer.", "Unable to proceed", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
