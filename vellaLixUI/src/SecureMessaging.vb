' Backs a settings form for three secure-messaging integrations, Argus, ReferralNet and Medical
' Objects, whose values live on the shared My.MyApplication.LANNEVEL object. LoadSettings copies
' those values into the editors and SaveSettings copies the editors back, so callers load before
' showing the form and save after the user confirms. The folder pickers write a chosen path
' straight to LANNEVEL instead of waiting for SaveSettings. Checkbox handlers and the Load handler
' keep dependent fields enabled only while their integration is active.
Option Explicit On

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils

Public Class SecureMessaging

    Private Sub btnReferralNetOutgoing_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles btnReferralNetOutgoing.ButtonClick
        ' Reuses the designer's FolderBrowserDialog1, so settings made here carry over to later
        ' openings; clearing SelectedPath stops the previous choice from being preselected.
        Dim fbd As FolderBrowserDialog = FolderBrowserDialog1
        fbd.ShowNewFolderButton = True
        fbd.RootFolder = System.Environment.SpecialFolder.MyComputer
        fbd.SelectedPath = ""

        ' Show the FolderBrowserDialog.
        If (fbd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            ' Only LANNEVEL is updated; the path is not written back into the button editor or the
            ' registry here.
            My.MyApplication.LANNEVEL.ReferralNetOutgoingFolder = fbd.SelectedPath
        End If
        ' This only drops the local reference; the dialog component stays owned by the form.
        fbd = Nothing
    End Sub

    Private Sub ArgusDatabaseLocation_ButtonClick(sender As Object, e As ButtonPressedEventArgs)
        Dim fbd As OpenFileDialog = OpenFileDialog1
        fbd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        fbd.Multiselect = False
        fbd.FileName = ""
        fbd.Filter = "Argus Database File (*.gdb)|*.gdb"
        fbd.Title = "Please select the Argus Database..."
        fbd.SupportMultiDottedExtensions = False
        fbd.ShowReadOnly = False
        fbd.ShowHelp = False

        ' Show the OpenFileDialog.
        If (fbd.ShowDialog() = Windows.Forms.DialogResult.OK And fbd.FileName <> "") Then
            My.MyApplication.LANNEVEL.ArgusDatabaseLocation = fbd.FileName
        End If
        fbd = Nothing
    End Sub

    ''' <summary>
    ''' Load can only disable controls, so an active integration leaves its fields in their designer
    ''' state. The flags are read from LANNEVEL, not from the checkboxes.
    ''' </summary>
    Private Sub SecureMessaging_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Set the control enable state to mirror the checkbox controls
        If Not My.MyApplication.LANNEVEL.ReferralNetActive Then LayoutControlItemReferralNetOutbox.Control.Enabled = False
        If Not My.MyApplication.LANNEVEL.ArgusActive Then ArgusDatabaseComputerNameLayoutControlItem.Control.Enabled = False
        If Not My.MyApplication.LANNEVEL.ArgusActive Then ArgusPasswordLayoutControlItem.Control.Enabled = False
    End Sub

#Region " Help site lauch "

    Private Sub ArgusHelpHyperLinkEdit_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ArgusHelpHyperLinkEdit.OpenLink
        ' Process.Start with a URL hands it to the shell, which opens the default browser. If that
        ' fails, the message gives the address so the user can type it in.
        Try
            System.Diagnostics.Process.Start("http://www.support-site.example/Argus")
        Catch ex As Exception
            ' Chr(13) & Chr(10) is a CR/LF pair that splits the message onto two lines.
            MessageBox.Show("vellaLix was Unable to start your web browser to visit the site http://www.support-site.example/Argus" & Chr(13) & Chr(10) & _
                            "Please open your browser and enter the address manually", "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ReferralNetHelpHyperLinkEdit_OpenLink(sender As Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ReferralNetHelpHyperLinkEdit.OpenLink
        Try
            System.Diagnostics.Process.Start("http://www.support-site.example/ReferralNet")
        Catch ex As Exception
            MessageBox.Show("vellaLix was Unable to start your web browser to visit the site http://www.support-site.example/ReferralNet" & Chr(13) & Chr(10) & _
                            "Please open your browser and enter the address manually", "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub MedicalObjectsHelpHyperLinkEdit_OpenLink(sender As System.Object, e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles MedicalObjectsHelpHyperLinkEdit.OpenLink
        Try
            System.Diagnostics.Process.Start("http://www.support-site.example/Medical-Objects")
        Catch ex As Exception
            MessageBox.Show("vellaLix was Unable to start your web browser to visit the site http://www.support-site.example/Medical-Objects" & Chr(13) & Chr(10) & _
                            "Please open your browser and enter the address manually", "Unable to initiate browser", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

#End Region

#Region " CheckBox enable state changes "

    ''' <summary>
    ''' Enables both Argus fields when checked and disables them when unchecked.
    ''' </summary>
    Private Sub chkArgusActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkArgusActive.CheckedChanged
        Dim theState As Boolean = chkArgusActive.Checked
        ArgusDatabaseComputerNameLayoutControlItem.Control.Enabled = theState
        ArgusPasswordLayoutControlItem.Control.Enabled = theState
    End Sub

    ''' <summary>
    ''' Unlike Load, this also toggles the user ID, password and outgoing-folder button.
    ''' </summary>
    Private Sub chkReferralNetActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkReferralNetActive.CheckedChanged
        Dim theState As Boolean = Me.chkReferralNetActive.Checked
        ReferralNetPasswordLayoutControlItem.Control.Enabled = theState
        ReferralNetUserIDLayoutControlItem.Control.Enabled = theState
        btnReferralNetOutgoing.Enabled = theState
    End Sub

#End Region

#Region " Set and read drop folder "
    ''' <summary>
    ''' The ButtonClick and Click handlers both route here, so the editor's embedded button and the
    ''' control itself open the same picker.
    ''' </summary>
    Private Sub btnMedObjectsDropFolder_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnMedObjectsDropFolder.ButtonClick
        SelectMedicalObjectsDropFolder()
    End Sub

    Private Sub btnMedObjectsDropFolder_Click(sender As Object, e As EventArgs) Handles btnMedObjectsDropFolder.Click
        SelectMedicalObjectsDropFolder()
    End Sub

    Private Sub SelectMedicalObjectsDropFolder()
        ' A fresh dialog is created on each call, so no earlier selection is preselected.
        Dim fbd As New FolderBrowserDialog()
        Dim result As DialogResult = fbd.ShowDialog()
        ' AndAlso skips the length check on cancel, and an empty path is never stored.
        If (result = Windows.Forms.DialogResult.OK) AndAlso fbd.SelectedPath.Length > 0 Then
            ' The path goes to three places in one step: LANNEVEL, the visible editor, and the
            ' registry via MPPresenter.QuadaLia.SetRegistryValue. Because the editor is updated
            ' too, a later SaveSettings writes back the same path.
            My.MyApplication.LANNEVEL.MedicalObjectsDropFolder = fbd.SelectedPath
            btnMedObjectsDropFolder.EditValue = fbd.SelectedPath
            MPPresenter.QuadaLia.SetRegistryValue("MedicalObjectsDropFolder", fbd.SelectedPath, False)
        End If
    End Sub
#End Region

#Region " Save/Load Settings "

    ''' <summary>
    ''' Field-for-field mirror of SaveSettings; a setting added to one must be added to the other.
    ''' </summary>
    Public Sub LoadSettings()
        With My.MyApplication.LANNEVEL
            chkReferralNetActive.EditValue = .ReferralNetActive
            ReferralNetUserIDTextEdit.EditValue = .ReferralNetID
            ReferralNetPasswordTextEdit.EditValue = .ReferralNetPassword
            PKICertificateEmailTextEdit.EditValue = .PKICertificateEmail
            chkArgusActive.EditValue = .ArgusActive
            ArgusDatabaseComputerNameTextEdit.EditValue = .ArgusDatabaseComputerName
            ArgusPasswordTextEdit.EditValue = .ArgusPassword
            chkMedicalObjectsActive.EditValue = .MedicalObjectsActive
            btnMedObjectsDropFolder.EditValue = .MedicalObjectsDropFolder
        End With
    End Sub

    ''' <summary>
    ''' EditValue is typed Object, and with only Option Explicit set, each assignment is converted
    ''' at run time. An editor value that cannot convert to the property's type throws at that line
    ''' and leaves the later properties unsaved.
    ''' </summary>
    Public Sub SaveSettings()
        With My.MyApplication.LANNEVEL
            .ReferralNetActive = chkReferralNetActive.EditValue
            .ReferralNetID = ReferralNetUserIDTextEdit.EditValue
            .ReferralNetPassword = ReferralNetPasswordTextEdit.EditValue
            .PKICertificateEmail = PKICertificateEmailTextEdit.EditValue
            .ArgusActive = chkArgusActive.EditValue
            .ArgusDatabaseComputerName = ArgusDatabaseComputerNameTextEdit.EditValue
            .ArgusPassword = ArgusPasswordTextEdit.EditValue
            .MedicalObjectsActive = chkMedicalObjectsActive.EditValue
            .MedicalObjectsDropFolder = btnMedObjectsDropFolder.EditValue
        End With
    End Sub

#End Region

End Class
