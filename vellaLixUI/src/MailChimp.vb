' Provides a settings panel where the user enters a MailChimp API key and list ID, checks them,
' and syncs the client list. The two values live only in text boxes and are exposed through the
' IMailChimp properties, so the presenter reads them from this view. The constructor loads the
' saved values from database options. Testing saves them first and then asks the presenter, while
' syncing runs the presenter under a wait dialog. All logging goes through LogMC, which appends to
' a desktop file only when the application's logging flag is on.
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter

Public Class MailChimp
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IMailChimp

    Private presenter As MailChimpPresenter
    ''' <summary>
    ''' Assigned only in the constructor and only when logging is enabled. LogMC checks the same
    ''' flag, so it never writes with this path unset.
    ''' </summary>
    Private logFile As String

#Region "Constructors"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        btnTestConnection.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        ' The presenter receives this control as its view, so its calls read APIKey and ListID
        ' straight from the text boxes.
        Me.presenter = New MPPresenter.MailChimpPresenter(Me)
        Me.APIKey = MPLicense.Config.getDBOptionValue("MailChimpAPIKey")
        Me.ListID = MPLicense.Config.getDBOptionValue("MailChimpListID")
        If My.MyApplication.logMailChimp Then
            logFile = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "mclog.txt")
            ' Only the key's length is logged, not the key itself.
            Me.LogMC("APIKey Length: " & CStr(Me.APIKey.Length))
            Me.LogMC("ListID: " & Me.ListID)
        End If
    End Sub
#End Region

#Region "Event Handlers"
    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        Try
            ' The button is set to the failed state first, so an early return or an exception
            ' leaves it showing failure. Only a numeric result switches it to succeeded.
            btnTestConnection.Image = My.Resources.cancel_16
            btnTestConnection.Text = "Test Credentials (Failed)"
            ' Saving happens before the blank check, so empty values are also written to the
            ' database options.
            Save()
            If Me.APIKey.Length = 0 OrElse Me.ListID.Length = 0 Then
                Dim message As String = "API Key and List ID must be populated before proceeding"
                XtraMessageBox.Show(message, "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If
            Dim result As String = presenter.TestCredentials()
            ' A numeric result is treated as the subscriber count. For example, "125" produces
            ' "Test Credentials (Succeeded) 125 Subscribed…". Any other text is shown as the error
            ' message.
            If IsNumeric(result) Then
                btnTestConnection.Image = My.Resources.ok_16
                btnTestConnection.Text = String.Format("Test Credentials (Succeeded) {0} Subscribed in your list ", result)
                Me.LogMC("Subscribers: " & result)
            Else
                btnTestConnection.Image = My.Resources.cancel_16
                Me.LogMC("Error Testing connection: " & result)
                XtraMessageBox.Show("Error Checking Credentials/Connecting to MailChimp" & vbCrLf & _
                                    "Message returned is as follows:" & vbCrLf & _
                                    result, "Connection failed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Error Checking Credentials/Connecting to MailChimp", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.LogMC("Error: " & ex.Message & vbCrLf & ex.StackTrace)

        End Try
    End Sub
    ''' <summary>
    ''' Writes to the same option names the constructor reads, so saved values reappear the next
    ''' time the control is created.
    ''' </summary>
    Private Sub Save()
        MPLicense.Config.setDBOptionValue("MailChimpAPIKey", APIKey)
        MPLicense.Config.setDBOptionValue("MailChimpListID", ListID)

    End Sub
    Private Sub lnkFindMyAPIKey_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles lnkFindMyAPIKey.OpenLink
        Try
            ' Opens the help page in the default browser. If that throws, the address is shown in
            ' a message box instead.
            System.Diagnostics.Process.Start("http://kb.mailchimp.com/article/where-can-i-find-my-api-key/")
        Catch ex As Exception
            XtraMessageBox.Show("Unable to start your web browser - please visit " & _
                                "http://kb.mailchimp.com/article/where-can-i-find-my-api-key/ for more information", _
                                "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub lnklistID_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles lnklistID.OpenLink
        Try
            System.Diagnostics.Process.Start("http://kb.mailchimp.com/article/how-can-i-find-my-list-id")
        Catch ex As Exception
            XtraMessageBox.Show("Unable to start your web browser - please visit " & _
                                "http://kb.mailchimp.com/article/how-can-i-find-my-list-id for more information", _
                                "vellaLix", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#End Region

#Region "IMailChimp Implementation"

    ''' <summary>
    ''' Backed directly by the text box, with no cached copy, so presenter reads and writes always
    ''' reflect what is on screen.
    ''' </summary>
    Public Property APIKey() As String Implements MPPresenter.IMailChimp.APIKey
        Get
            Return Me.txtAPIKey.Text
        End Get
        Set(ByVal value As String)
            Me.txtAPIKey.Text = value
        End Set
    End Property

    Public Property ListID() As String Implements MPPresenter.IMailChimp.ListID
        Get
            Return Me.txtListID.Text
        End Get
        Set(ByVal value As String)
            Me.txtListID.Text = value
        End Set
    End Property

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        Try
            Me.LogMC("Process Start")
            My.Forms.MainForm.ShowNewWaitDialog("Syncing your Client list with MailChimp")
            Dim result As String = presenter.SyncClients()
            ' The wait dialog is also hidden in the Catch block, so it cannot stay open after a
            ' failed sync.
            My.Forms.MainForm.HideNewWaitDialog()
            Me.LogMC("Process End")
            XtraMessageBox.Show(result, _
                                "vellaLix - MailChimp Sync Results", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            My.Forms.MainForm.HideNewWaitDialog()
            Me.LogMC("Process Error: " & ex.Message & vbCrLf & ex.StackTrace)
            XtraMessageBox.Show("Error syncing with MailChimp" & vbCrLf & ex.Message, "vellaLix - MailChimp", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends each message as its own line. Any write error is swallowed, so logging never
    ''' interrupts the caller.
    ''' </summary>
    Public Sub LogMC(ByVal message As String) Implements MPPresenter.IMailChimp.LogMC


        If My.MyApplication.logMailChimp Then
            Try
                My.Computer.FileSystem.WriteAllText(logFile, message & vbCrLf, True)
            Catch ex As Exception

            End Try


        End If
    End Sub
#End Region


End Class
