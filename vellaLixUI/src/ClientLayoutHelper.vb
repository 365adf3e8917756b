' Resolves, saves, deletes and publishes the XML layout files for the client details and new
' client forms, and supplies per practice type field lists. GetLayoutFile is the entry point for
' loading: when the practice-wide setting is in force it tries a shared practice layout first,
' then falls back to the user's personal layout, seeding that from a per practice type template
' when absent. Every path is built from the per user folder fixed when the module's fields are
' first initialised. SavePracticeLayoutToFileSystem is the reverse path, pushing the user's copy
' out to the remote document folder so other users can pick it up.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports vellaLix.MPBF
Imports System.Windows.Forms

''' <summary>
''' Carries one field-level error as three strings: client name, field name and error text.
''' </summary>
Public Class GridErrors
    Private _clientName As String
    Private _fieldName As String
    Private _fieldError As String

    Public Sub New(ByVal cname As String, ByVal fname As String, ByVal ferror As String)
        ClientName = cname
        FieldName = fname
        FieldError = ferror
    End Sub

    Public Property ClientName() As String
        Get
            Return _clientName
        End Get
        Set(ByVal Value As String)
            _clientName = Value
        End Set
    End Property

    Public Property FieldName() As String
        Get
            Return _fieldName
        End Get
        Set(ByVal Value As String)
            _fieldName = Value
        End Set
    End Property

    Public Property FieldError() As String
        Get
            Return _fieldError
        End Get
        Set(ByVal Value As String)
            _fieldError = Value
        End Set
    End Property

End Class
Module ClientLayoutHelper

    ''' <summary>
    ''' File names only; each is joined to a user, local or remote folder in the methods below.
    ''' </summary>
    Private Const STR_PracticeLayout As String = "PracticeClientDetailsLayout.xml"
    Private Const STR_ClientDetailsLayoutxml As String = "ClientDetailsLayout.xml"
    Private Const STR_NewClientLayoutxml As String = "NewClientLayout.xml"
    Private Const STR_NewClientDefaultLayoutxml As String = "NewClientDefaultLayout.xml"
    Private Const STR_TmpPracticeLayoutxml As String = "tmpPracticeLayout.xml"

    ''' <summary>
    ''' Both values are read once when the module is first used, so a later change to the user or
    ''' the setting is not seen until the application restarts.
    ''' </summary>
    Private _userDir As String = System.IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, CStr(My.MyApplication.UserID))
    Private _usePersonalLayout As Integer = My.MyApplication.LANNEVEL.UsePersonalClientLayout

    ''' <summary>
    ''' The user's personal client details layout, written by SaveLayout and deleted by
    ''' DeleteCurrentLayout.
    ''' </summary>
    Private ReadOnly Property DefaultClientLayout() As String
        Get
            Return System.IO.Path.Combine(_userDir, STR_ClientDetailsLayoutxml)
        End Get
    End Property

    Public Function GetNewClientLayoutFile() As String
        Return System.IO.Path.Combine(_userDir, STR_NewClientLayoutxml)
    End Function

    Public Function GetDefaultNewClientLayoutFile() As String
        Return System.IO.Path.Combine(_userDir, STR_NewClientDefaultLayoutxml)
    End Function

    ''' <summary>
    ''' Ensures the user folder exists before any copy into it. Returns a practice layout path, a
    ''' personal layout path, or an empty string when neither is found, which callers can take as
    ''' "use the form's built-in layout".
    ''' </summary>
    Public Function GetLayoutFile() As String
        If Not My.Computer.FileSystem.DirectoryExists(_userDir) Then
            My.Computer.FileSystem.CreateDirectory(_userDir)
        End If

        Dim RetVal As String
        Dim PersonalLayoutFound As Boolean

        ' Zero means the practice layout takes priority; any other value skips straight to the
        ' personal layout.
        If (_usePersonalLayout = 0) Then
            Dim PracticeLayoutFound As Boolean
            Dim RetVal1 As String = GetPracticeClientLayout(PracticeLayoutFound)
            If PracticeLayoutFound Then
                Return RetVal1
            End If
        End If

        'use personal layout
        RetVal = GetPersonalClientLayout(PersonalLayoutFound)
        If PersonalLayoutFound Then
            Return RetVal
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Sets the flag only when it returns a usable path, except on an exception, where it sets the
    ''' flag and returns an empty string so GetLayoutFile stops searching and also returns empty.
    ''' </summary>
    Private Function GetPersonalClientLayout(ByRef lPersonalLayoutFound As Boolean) As String
        lPersonalLayoutFound = False
        Try
            If My.Computer.FileSystem.FileExists(DefaultClientLayout) Then
                lPersonalLayoutFound = True
                Return DefaultClientLayout
            Else
                'use practice default
                Dim pt As Integer = My.MyApplication.LANNEVEL.PracticeType
                ' For example, PracticeType 2 gives UserFiles\Layout\ClientDetailsLayout2.xml.
                Dim defaultLayout As String = System.IO.Path.Combine(System.IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, "Layout"), "ClientDetailsLayout" & pt.ToString & ".xml")
                If My.Computer.FileSystem.FileExists(defaultLayout) Then
                    ' Copy without overwrite cannot collide here because this branch runs only
                    ' when the personal file does not exist.
                    System.IO.File.Copy(defaultLayout, DefaultClientLayout)
                    lPersonalLayoutFound = True
                    Return DefaultClientLayout
                End If

            End If
        Catch ex As Exception
            XtraMessageBox.Show("Error getting Client Details Layout - Reverting to default layout", "Layout restoration error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lPersonalLayoutFound = True
            Return String.Empty
        End Try
        Return String.Empty
    End Function

    ''' <summary>
    ''' Works on a per user copy (tmpPracticeLayout.xml) of the shared practice file so the shared
    ''' file is only read, never edited in place. Returns Nothing with the flag False when neither
    ''' file exists.
    ''' </summary>
    Private Function GetPracticeClientLayout(ByRef lPracticeClientLayoutFound As Boolean) As String
        lPracticeClientLayoutFound = False

        Dim tmpPracticeClientLayoutFile As String = System.IO.Path.Combine(_userDir, STR_TmpPracticeLayoutxml)
        Dim PracticeClientLayoutFile As String = System.IO.Path.Combine(My.MyApplication.LANNEVEL.LocalDocumentFolder, STR_PracticeLayout)

        'First lets check for a practice layout
        'it will reside in the temp pracitce folder
        If My.Computer.FileSystem.FileExists(tmpPracticeClientLayoutFile) Then
            If My.Computer.FileSystem.FileExists(PracticeClientLayoutFile) Then
                ' Only byte lengths are compared; if the shared file changed but kept the same
                ' size, the local copy is kept as it is.
                If Not My.Computer.FileSystem.GetFileInfo(PracticeClientLayoutFile).Length.Equals(My.Computer.FileSystem.GetFileInfo(tmpPracticeClientLayoutFile).Length) Then
                    'Files are different so backup old temp one
                    System.IO.File.Move(tmpPracticeClientLayoutFile, System.IO.Path.Combine(_userDir, "PracticeLayout_" & Format(Now, "yyyyMMdd_HHmmss") & ".xml"))
                    System.IO.File.Copy(PracticeClientLayoutFile, tmpPracticeClientLayoutFile, True)
                End If
            End If
            lPracticeClientLayoutFound = True
            Return tmpPracticeClientLayoutFile
        End If

        'check if the layout has been uploaded by new to the doc folder
        If My.Computer.FileSystem.FileExists(PracticeClientLayoutFile) Then
            System.IO.File.Copy(PracticeClientLayoutFile, tmpPracticeClientLayoutFile, True)
            lPracticeClientLayoutFound = True
            Return tmpPracticeClientLayoutFile
        End If

        Return Nothing
    End Function


    ''' <summary>
    ''' Points the customization form's load and save dialogs at the user folder before resolving
    ''' the file to load.
    ''' </summary>
    Public Function GetLayoutFile_ClientLayout(ByRef ClientLayout As LayoutControl) As String
        ClientLayout.OptionsCustomizationForm.DefaultRestoreDirectory = _userDir
        ClientLayout.OptionsCustomizationForm.DefaultSaveDirectory = _userDir

        Return GetLayoutFile()
    End Function

    ''' <summary>
    ''' Always writes to the personal layout path, whatever file GetLayoutFile returned for loading.
    ''' </summary>
    Public Function SaveLayout(ByRef ClientLayout As LayoutControl) As Integer
        ClientLayout.OptionsCustomizationForm.DefaultSaveDirectory = _userDir
        ClientLayout.SaveLayoutToXml(DefaultClientLayout)
    End Function

    Public Function SaveNewClientLayout(ByRef ClientLayout As LayoutControl) As Integer
        ClientLayout.OptionsCustomizationForm.DefaultSaveDirectory = _userDir
        ClientLayout.SaveLayoutToXml(GetNewClientLayoutFile())
    End Function

    ''' <summary>
    ''' Loads field mappings from the data adapter for the current practice type into a new dataset.
    ''' </summary>
    Public Function GetDefaultPracticeLayout() As MPBF.DBFieldMappingDataSet
        Dim tmpDBF As New MPBF.DBFieldMappingDataSet
        Dim fieldMappingAdapter As MPBF.IDBFieldMappingDataAdapter = DataAdapterFactory.GetDBFieldMappingDataAdapter
        fieldMappingAdapter.FillByPractitionerTypeID(tmpDBF, My.MyApplication.LANNEVEL.PracticeType)
        Return tmpDBF
    End Function

    ''' <summary>
    ''' Removing the file makes the new client form fall back to whatever layout its caller loads
    ''' when this file is missing.
    ''' </summary>
    Public Sub DeleteCurrentNewClientLayout()
        If Not My.Computer.FileSystem.DirectoryExists(_userDir) Then
            My.Computer.FileSystem.CreateDirectory(_userDir)
        End If

        If My.Computer.FileSystem.FileExists(GetNewClientLayoutFile()) Then
            My.Computer.FileSystem.DeleteFile(GetNewClientLayoutFile())
        End If
    End Sub

    Public Sub DeleteCurrentLayout()
        If Not My.Computer.FileSystem.DirectoryExists(_userDir) Then
            My.Computer.FileSystem.CreateDirectory(_userDir)
        End If

        If My.Computer.FileSystem.FileExists(DefaultClientLayout) Then
            My.Computer.FileSystem.DeleteFile(DefaultClientLayout)
        End If
    End Sub

    ''' <summary>
    ''' Replaces the personal layout with the given file, overwriting it if present.
    ''' </summary>
    Public Sub OverwriteLayoutFile(ByVal FiletoUse As String)
        My.Computer.FileSystem.CopyFile(FiletoUse, DefaultClientLayout, True)
    End Sub

    ''' <summary>
    ''' Captions returned here are meant to keep their names. Types 1 to 3 get nine captions; type 5
    ''' gets the six measurement captions only when diet calculations are enabled; any other type
    ''' gets an empty list.
    ''' </summary>
    Public Function NonRenamableControlList() As ArrayList
        Dim tmpAL As New ArrayList
        'If for some reason the layout file becomes corrupted then items after the first name changed will fail when the practice tries to pull the layout from the file system
        'see 16600 for details
        Select Case My.MyApplication.LANNEVEL.PracticeType
            Case 1, 2, 3
                With tmpAL
                    .Add("Height")
                    .Add("Weight")
                    .Add("BMI")
                    .Add("Hip")
                    .Add("Waist")
                    .Add("Waist Hip Ratio")
                    .Add("Supplements")
                    .Add("Medications")
                    .Add("Medical Conditions")

                End With
            Case 5
                If My.MyApplication.LANNEVEL.PsychDietCalculations Then
                    With tmpAL
                        .Add("Height")
                        .Add("Weight")
                        .Add("BMI")
                        .Add("Hip")
                        .Add("Waist")
                        .Add("Waist Hip Ratio")
                    End With
                End If
        End Select
        Return tmpAL
    End Function

    ''' <summary>
    ''' BMI and Waist Hip Ratio are listed for the same practice types and condition as in
    ''' NonRenamableControlList.
    ''' </summary>
    Public Function NonEditableControlList() As ArrayList
        'These items should not be editable on the client form
        Dim tmpAL As New ArrayList
        Select Case My.MyApplication.LANNEVEL.PracticeType
            Case 1, 2, 3
                With tmpAL
                    .Add("BMI")
                    .Add("Waist Hip Ratio")
                End With
            Case 5
                If My.MyApplication.LANNEVEL.PsychDietCalculations Then
                    With tmpAL
                        .Add("BMI")
                        .Add("Waist Hip Ratio")
                    End With
                End If
        End Select
        Return tmpAL
    End Function

    ''' <summary>
    ''' Publishes the user's temporary practice copy to the remote document folder, showing a wait
    ''' cursor during the copy.
    ''' </summary>
    Public Sub SavePracticeLayoutToFileSystem()
        Dim wc As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim tmpPracticeClientLayoutFile As String = System.IO.Path.Combine(_userDir, STR_TmpPracticeLayoutxml)
            'create temporary layout file so can pick up any layout changes made but not yet saved
            If Not My.Computer.FileSystem.FileExists(tmpPracticeClientLayoutFile) Then
                ' When no temporary copy exists, the personal layout is used as the source; this
                ' step fails if the personal file does not exist either.
                My.Computer.FileSystem.CopyFile(DefaultClientLayout, tmpPracticeClientLayoutFile)
            End If

            Dim PracticeClientLayoutFile As String = System.IO.Path.Combine(My.MyApplication.LANNEVEL.RemoteDocumentPath, STR_PracticeLayout)

            If My.Computer.FileSystem.FileExists(PracticeClientLayoutFile) Then
                ' An existing shared file is renamed with a timestamp rather than overwritten, so
                ' earlier practice layouts remain in the remote folder.
                System.IO.File.Move(PracticeClientLayoutFile, System.IO.Path.Combine(My.MyApplication.LANNEVEL.RemoteDocumentPath, "PracticeLayout_" & Format(Now, "yyyyMMdd_HHmmss") & ".xml"))
            End If

            My.Computer.FileSystem.CopyFile(tmpPracticeClientLayoutFile, PracticeClientLayoutFile, True)

        Finally
            ' Restores the caller's cursor even when a copy or move throws; the exception itself
            ' still propagates.
            Cursor.Current = wc
        End Try
    End Sub

End Module
