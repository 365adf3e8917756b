''' <summary>
''' Asks the user whether to go ahead, shows when the last backup ran, and reports the choice
''' through its dialog result and two checkbox-backed properties. In the network version, loading
''' closes the form at once with No unless the configured SQL Server is on this machine. The Yes
''' button keeps the checkbox choices. No and Cancel clear them first, so a caller reading the
''' properties after ShowDialog sees False.
''' </summary>
Public Class Shutdown




    Private Sub Shutdown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = My.Resources.mp16

        If My.MyApplication.NetworkVersion Then
            Dim sqlServer = My.MyApplication.LANNEVEL.LocalSQLServer
            ' The server counts as local if its name starts with ".\", or its host part is this
            ' computer's name or one of this host's IP addresses.
            If Not sqlServer.StartsWith(".\") Then
                ' The host is whatever comes before the first backslash or comma. For example,
                ' "SRV01\SQLEXPRESS" and "SRV01,1433" both give "SRV01", and a bare "SRV01" stays
                ' whole.
                Dim serverHost As String = sqlServer.Split("\"c, ","c)(0)
                ' Also accepts a fully qualified name starting with the computer name, such as
                ' "PC1.corp.local" on computer "PC1", ignoring case.
                If Not (String.Equals(serverHost, My.Computer.Name, StringComparison.OrdinalIgnoreCase) OrElse serverHost.StartsWith(My.Computer.Name & ".", StringComparison.OrdinalIgnoreCase)) Then
                    Dim isLocal As Boolean = False
                    Dim hostname As String = System.Net.Dns.GetHostName()
                    Dim localIP As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(hostname)
                    For Each address As System.Net.IPAddress In localIP.AddressList
                        ' Compares against each address's text form, so the server name must spell
                        ' the IP exactly as ToString renders it.
                        If String.Equals(serverHost, address.ToString, StringComparison.OrdinalIgnoreCase) Then
                            isLocal = True
                        End If
                    Next
                    If Not isLocal Then
                        ' only the publisher server should be backed up
                        Me.DialogResult = Windows.Forms.DialogResult.No
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' set last backup info so that the user is informed
        If Not String.IsNullOrEmpty(My.MyApplication.LANNEVEL.LastBackupDateTime) Then
            Me.LastbackupLabel.Text = "Last backup: " & My.MyApplication.LANNEVEL.LastBackupDateTime
        End If
    End Sub

    Public ReadOnly Property ShutdownPC() As Boolean
        Get
            ' Reads the live checkbox state, so it is meaningful only after the dialog has closed.
            Return Me.chkShutdownAfterBackup.Checked
        End Get
    End Property

    Public ReadOnly Property BackupDocs() As Boolean
        Get
            Return Me.chkBackupDocs.Checked
        End Get
    End Property

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Clearing both boxes makes ShutdownPC and BackupDocs return False for a cancelled dialog.
        Me.chkBackupDocs.Checked = False
        Me.chkShutdownAfterBackup.Checked = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.chkBackupDocs.Checked = False
        Me.chkShutdownAfterBackup.Checked = False
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

End Class
