' Shows the running version next to a newer one with its notes, and lets the user start an updater
' program from the application folder. The constructor stores the version and notes, Load appends
' a closing line and fills the editors, and the get-update button launches the updater and then
' closes the dialog.
Imports DevExpress.XtraEditors

Public Class UpdateNotifier

    Private _newVersion As String
    Private _updateNotes As String

    Public Sub New(newVersion As String, updateNotes As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        _newVersion = newVersion
        _updateNotes = updateNotes

    End Sub

    Private Sub UpdateNotifier_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        With Me
            ' Two CRLFs leave one blank line between the notes and the thank-you line.
            _updateNotes &= vbCrLf & vbCrLf & "Thank you for using vellaLix."
            'Display Current and New version
            .CurrentVersionTextEdit.Text = My.Application.Info.Version.ToString
            .NewVersionTextEdit.Text = _newVersion
            'and update details
            Dim updateLines() As String
            ' Splits only on the CRLF pair, keeping empty entries, so "a"+CRLF+CRLF+"b" gives
            ' three lines with a blank middle one.
            updateLines = _updateNotes.Split(New String() {vbCrLf}, StringSplitOptions.None)
            .UpdateDetails.Lines = updateLines
        End With

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnGetUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnGetUpdate.Click

        Dim updaterExe As String = Application.StartupPath & "\vellalixupdater.exe"

        ' When the updater is missing, the dialog stays open after the message.
        If Not My.Computer.FileSystem.FileExists(updaterExe) Then
            XtraMessageBox.Show("vellaLix Updater program not found - please contact support", "Updater", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            System.Diagnostics.Process.Start(updaterExe)
        Catch ex As Exception
            XtraMessageBox.Show("Error running Updater: " & vbCrLf & ex.Message, "Updater", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Also reached after the catch, so a failed start still closes the dialog.
        Me.Close()

    End Sub
End Class
