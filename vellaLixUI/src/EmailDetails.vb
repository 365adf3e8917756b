' A dialog that gathers email options from the user: recipients, attachment format, message body
' and extra files to attach. The constructor sets up controls from the caller's flags and, for a
' non-invoice with a client GUID, looks up the client's current referral through XPO to prefill
' the referrer's email. On OK, control values are copied into fields that are read back through
' Recipients, AttachmentType and MessageBody. AllowSendToClient and WithMultipleAttachments read
' the controls directly instead. Attached files are rows in an in-memory table bound to the
' attachments grid, and AttachFile can add them before the form is shown.
Partial Public Class EmailDetails

#Region "Private variables"
    Private _allowSendToClient As Boolean
    Private _subjectLine As String
    Private _getAttachmentType As Boolean
    ''' <summary>
    ''' Created in the constructor with string columns FileName and FileSize, bound to
    ''' gcAttachments; rows are added by AttachFile and removed through the grid.
    ''' </summary>
    Private _attachmentList As DataTable
#End Region

#Region "Public properties"
    Public Property AttachmentList() As DataTable
        Get
            Return _attachmentList
        End Get
        Set(ByVal value As DataTable)
            _attachmentList = value
        End Set
    End Property

    Public ReadOnly Property WithMultipleAttachments() As Boolean
        Get
            ' Counts rows shown by the grid, not rows in _attachmentList.
            Return gvAttachments.RowCount > 0
        End Get
    End Property
#End Region

    Public Sub New(ByVal Subject As String, ByVal ClientHasEmail As Boolean, ByVal GetAttachmentType As Boolean, ByVal IsExclusiveToPDF As Boolean, ByVal clientGUID As Guid, ByVal IsInvoice As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _subjectLine = Subject
        _getAttachmentType = GetAttachmentType

        ' Without a client address the checkbox is disabled and its label explains why; its
        ' checked state is left as the designer set it.
        If ClientHasEmail = False Then
            chkSendToClient.Enabled = False
            chkSendToClient.Text = "Send to Client (disabled - No email address recorded)"
        Else
            chkSendToClient.Enabled = True
            chkSendToClient.Checked = True
        End If

        hleAttachFiles.Visible = True

        ' The attachment grid stays hidden until hleAttachFiles is clicked.
        lcgAttachments.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        _attachmentList = New DataTable("Attachments")
        Dim attachmentFileNameColumn As New DataColumn("FileName")
        attachmentFileNameColumn.DataType = Type.GetType("System.String")
        Dim attachmentFileSizeColumn As New DataColumn("FileSize")
        attachmentFileSizeColumn.DataType = Type.GetType("System.String")
        _attachmentList.Columns.Add(attachmentFileNameColumn)
        _attachmentList.Columns.Add(attachmentFileSizeColumn)
        _attachmentList.Clear()

        gcAttachments.DataSource = _attachmentList

        ' Comparing a Guid to Nothing compares it to Guid.Empty, so an empty GUID skips the
        ' referrer setup entirely.
        If clientGUID <> Nothing Then
            If IsInvoice = True Then
                ' Invoices never offer a referrer copy, so both referrer items are hidden from the
                ' layout.
                LayoutControlItemReferrerEmail.HideToCustomization()
                LayoutControlItemSendToReferrer.HideToCustomization()
            Else
                Using uow As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
                    ' FindObject returns the first referral matching both conditions, or Nothing.
                    ' Only the email string is kept after the unit of work is disposed.
                    Dim CurrentReferral As Data.Referral = uow.FindObject(Of Data.Referral)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Client.ClientGUID = ? AND IsCurrentReferral = ?", clientGUID, True))

                    If CurrentReferral IsNot Nothing Then
                        teReferrerEmail.Text = CurrentReferral.Referrers.ReferrerEmail

                        ' An empty address leaves send-to-referrer unchecked, and the text becomes
                        ' Nothing rather than an empty string.
                        If teReferrerEmail.Text <> "" Then
                            ceSendToReferrer.EditValue = True
                        Else
                            ceSendToReferrer.EditValue = False
                            teReferrerEmail.Text = Nothing
                        End If
                    End If
                End Using
            End If


        End If


        ' The attachment-type radio group keeps its designer value while hidden, and btnOK_Click
        ' still reads it.
        If Not GetAttachmentType Then
            LayoutControlGroupAttachment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            LayoutControlGroupMessageBody.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If

        ' Forces attachment type 0 and hides the choice so the user cannot change it. This runs
        ' after the GetAttachmentType check, so it applies either way.
        If IsExclusiveToPDF Then
            rgrpAttachment.EditValue = 0
            LayoutControlGroupAttachment.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub

#Region "Control events"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The referrer address is appended only when the box is checked and the address is
        ' non-empty. It goes onto a new line of the recipients text box, so it arrives as its own
        ' entry in Lines. With an empty box, Lines becomes {"", address}, with a leading empty
        ' entry.
        If (CBool(ceSendToReferrer.EditValue)) And (teReferrerEmail.Text <> "") Then
            txtOtherRecipients.Text &= vbNewLine & teReferrerEmail.Text
        End If

        ' Each line of the text box becomes one array element, blank lines included.
        _recipients = txtOtherRecipients.Lines
        _attachmentType = CInt(rgrpAttachment.EditValue)
        _messageBody = txtMessageBody.Text
        ' Setting DialogResult before closing makes ShowDialog return OK. Cancel, or closing the
        ' window, leaves the result fields unset (Nothing or 0).
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The subject saved by the constructor is shown once the form loads.
    ''' </summary>
    Private Sub EmailSubjectLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtSubject.Text = _subjectLine
    End Sub
#End Region

#Region "Properties"
    Private _recipients() As String
    Public Property Recipients() As String()
        Get
            Return _recipients
        End Get
        Set(ByVal value As String())
            _recipients = value
        End Set
    End Property

    Private _attachmentType As Integer
    Public Property AttachmentType() As Integer
        Get
            Return _attachmentType
        End Get
        Set(ByVal value As Integer)
            _attachmentType = value
        End Set
    End Property

    Private _messageBody As String
    Public Property MessageBody() As String
        Get
            Return _messageBody
        End Get
        Set(ByVal value As String)
            _messageBody = value
        End Set
    End Property

    Public ReadOnly Property AllowSendToClient() As Boolean
        Get
            Return chkSendToClient.Checked
        End Get
    End Property
#End Region

#Region "Control Events"
    Private Sub hleAttachFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles hleAttachFiles.Click
        ' Once shown, the attachment group is never hidden again.
        lcgAttachments.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    End Sub

    'This will return the last folder browsed for storing resources
    Private ReadOnly Property LastUsedFolder() As String
        Get
            'Read it from the registry value
            Dim folder As String = MPLicense.Config.GetRegistryValue("LastUsedFolder")

            ' Falls back to My Documents when the stored value is missing or empty.
            If String.IsNullOrEmpty(folder) Then Return My.Computer.FileSystem.SpecialDirectories.MyDocuments

            Return folder
        End Get
    End Property

    ''' <summary>
    ''' Picks the unit as floor(log base 1024 of size), with 0 treated as 1 so it gets power 0. For
    ''' example, 1536 gives log 1.06, so power 1 and 1.5, returning "1.5KB"; 500 gives "500B"; 0
    ''' gives "0B".
    ''' </summary>
    Private Function ReadableFileSize(ByVal size As Int64) As String
        Dim dblSize As Int64 = size
        Dim newSize As Double
        Dim sizeLabels() As String = {"B", "KB", "MB", "GB", "TB", "PB"}
        Dim iPower As Integer
        iPower = Convert.ToInt32(Math.Floor(Math.Log(If(dblSize = 0, 1, dblSize), 1024)))
        newSize = Math.Round(dblSize / Math.Pow(1024, iPower), 1)

        Return String.Format("{0}{1}", newSize, sizeLabels(iPower))
    End Function

    Private Sub repoFilenameBE_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repoFilenameBE.ButtonClick
        BrowseForFileToAttach()
    End Sub

    ''' <summary>
    ''' Records the file's folder under the LastUsedFolder value name before adding a row with the
    ''' full path and its readable size. The size is captured now, so later changes to the file are
    ''' not reflected. Callers may use this before ShowDialog to preattach files.
    ''' </summary>
    Public Sub AttachFile(ByVal filename As String)
        'Save the path
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\symeLin\vellaLix", "LastUsedFolder", My.Computer.FileSystem.GetFileInfo(filename).DirectoryName)
        Dim attachmentInfo As New System.IO.FileInfo(filename)
        Dim attachmentDataRow As DataRow = _attachmentList.NewRow

        attachmentDataRow.Item("FileName") = filename
        attachmentDataRow.Item("FileSize") = ReadableFileSize(attachmentInfo.Length)

        _attachmentList.Rows.Add(attachmentDataRow)
        ' Makes the grid show the row just added to the bound table.
        gcAttachments.RefreshDataSource()
    End Sub

    Private Sub BrowseForFileToAttach()
        With OpenFileDialog1
            repoFilenameBE.ReadOnly = False
            .InitialDirectory = LastUsedFolder
            .Multiselect = False
            .FileName = ""
            .Filter = "All files (*.*)|*.*"
            .Title = "Please select a file..."
            .SupportMultiDottedExtensions = False
            .ShowReadOnly = False
            .ShowHelp = False

            ' The file is attached only when the user confirms and a name was actually chosen.
            If .ShowDialog = Windows.Forms.DialogResult.OK And .FileName <> "" Then
                AttachFile(.FileName)
            End If
        End With
    End Sub

    Private Sub gvAttachments_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvAttachments.ShowingEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' Lets pending window messages run before the grid opens its editor.
        Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub gvAttachments_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvAttachments.CustomRowCellEdit
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

        ' The new-item row gets a disabled remove button, while existing rows get the working one.
        If e.Column.Name = "colDelete" Then
            If view.IsNewItemRow(e.RowHandle) Then
                e.RepositoryItem = repoDisabledRemoveBE
            Else
                e.RepositoryItem = repoRemoveBE
            End If
        End If

        ' Existing rows show the path read-only; only the new-item row gets the browse button that
        ' opens BrowseForFileToAttach.
        If e.Column.Name = "colFilename" Then
            If view.IsNewItemRow(e.RowHandle) = False Then
                e.RepositoryItem = repoReadOnlyTE
            Else
                e.RepositoryItem = repoFilenameBE
            End If
        End If
    End Sub

    Private Sub repoRemoveBE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoRemoveBE.Click
        ' Deletes the focused grid row, which removes it from the bound _attachmentList. It relies
        ' on the clicked remove button's row holding focus.
        gvAttachments.DeleteRow(gvAttachments.FocusedRowHandle)
    End Sub

#End Region
End Class
