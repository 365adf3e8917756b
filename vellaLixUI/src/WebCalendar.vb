' Edits the current user's Google Calendar sync settings in a form. On load, the user record is
' fetched by key through a unit of work held for the form's life, and its fields fill the
' controls. Save writes the controls back into that same record and commits, so it needs the load
' to have run first. The test button saves, then builds an MPGCal.Main for the user and shows
' whether its GCalExists check passed.
Imports DevExpress.Xpo
Public Class WebCalendar

    Private _usr As Data.Users
    Private WebUserID As Integer
    ''' <summary>
    ''' Shared by Load and Save so the record read at load is the one whose changes are committed.
    ''' </summary>
    Private _uowUser As New UnitOfWork(XpoDefault.DataLayer)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.btnTestConnection.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
    End Sub

    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        Try
            ' The failed look is set first, so it stays if Save, the constructor or the check
            ' throws, or if GCalExists returns false.
            Me.btnTestConnection.Image = My.Resources.cancel_16
            Me.btnTestConnection.Text = "Test Credentials (Failed)"
            Save()

            Dim obj As MPGCal.Main = Nothing
            Try
                obj = New MPGCal.Main(My.MyApplication.UserID, MainForm)
                If obj.GCalExists Then
                    Me.btnTestConnection.Image = My.Resources.ok_16
                    Me.btnTestConnection.Text = "Test Credentials (Succeeded)"
                Else
                    Me.btnTestConnection.Image = My.Resources.cancel_16
                    DevExpress.XtraEditors.XtraMessageBox.Show("Error Checking Calendar on Google" & vbCrLf & "Please check your Calendar ID", "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                ' When the constructor itself threw, obj is still Nothing, so the exception's own
                ' message is shown instead of obj.ErrorMsg.
                If Not IsNothing(obj) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(obj.ErrorMsg, "Error connecting to Google", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error connecting to Google", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error Checking Credentials/Connecting to Google", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub lnkGoogle_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles lnkGoogle.OpenLink
        System.Diagnostics.Process.Start("http://www.vendor.example/GoogleCalendar")
    End Sub

    Private Sub WebCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim TempPwd As String

        _usr = _uowUser.GetObjectByKey(Of vellaLix.Data.Users)(My.MyApplication.UserID)

        Me.chkEnableGCalSync.Checked = _usr.GoogleSyncEnabled
        Me.txtU.Text = _usr.GoogleLogin
        TempPwd = _usr.GooglePwd
        ' An empty or missing stored value skips Decrypt and leaves the box blank; Save mirrors
        ' this by storing an empty string.
        If Len(TempPwd) > 0 Then
            Me.txtP.Text = MPLicense.Config.Decrypt(_usr.GooglePwd, True)
        Else
            Me.txtP.Text = ""
        End If
        Me.txtDaysBack.Text = _usr.GSyncDaysPrev
        Me.txtDaysFwd.Text = _usr.GSyncDaysFwd
        Me.txtCalURL.Text = _usr.GCalId

        Me.grpGoogleCalSync.Enabled = Me.chkEnableGCalSync.Checked

    End Sub

    Public Sub Save()

        With _usr

            .GoogleLogin = Me.txtU.Text
            If Len(Me.txtP.Text) > 0 Then
                .GooglePwd = MPLicense.Config.Encrypt(Me.txtP.Text, True)
            Else
                .GooglePwd = ""
            End If
            .GoogleSyncEnabled = Me.chkEnableGCalSync.Checked
            ' CInt throws on text it cannot convert, such as an empty box; from the test button,
            ' the outer handler reports it.
            .GSyncDaysPrev = CInt(Me.txtDaysBack.Text)
            .GSyncDaysFwd = CInt(Me.txtDaysFwd.Text)
            .GCalId = Me.txtCalURL.Text
        End With
        _uowUser.CommitChanges()
    End Sub

    Private Sub chkEnableGCalSync_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableGCalSync.CheckedChanged
        ' Keeps the group enabled only while sync is on, matching the state set at load.
        Me.grpGoogleCalSync.Enabled = Me.chkEnableGCalSync.Checked
    End Sub

End Class
