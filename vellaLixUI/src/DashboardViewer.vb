' Shows one of two per-user dashboards picked by a radio group. The current layout is saved back
' to its XML file before each switch and when the form closes. LoadDashboard builds the per-user
' path, filling it from a shared Dashboards template folder the first time. currentDashboard
' records which file later saves write to. Data connections the dashboard asks for are replaced
' with SQL Server or SQL CE settings, depending on whether the license reports a network version.
Imports DevExpress.DashboardCommon
Imports MPBFSQL


Public Class DashboardViewer
    Private currentDashboard As String = ""
    Private dashBoardFileName As String = ""
    Private Sub DashboardViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveDashboard()

    End Sub

    Private Sub SaveDashboard()
        ' Empty until a dashboard first loads, so closing or switching before then writes nothing.
        If currentDashboard.Equals(String.Empty) Then Return

        Try
            DashboardViewer1.Dashboard.SaveToXml(currentDashboard)
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error saving Dashboard file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub DashboardViewer1_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles DashboardViewer1.ConfigureDataConnection

        ' Parameters are replaced only when the dashboard supplied some; otherwise the event
        ' leaves them alone.
        If Not IsNothing(e.ConnectionParameters) Then

            If MPLicense.Config.getIsNetworkVersion() Then
                Dim sqlParams As New MsSqlConnectionParameters
                sqlParams.DatabaseName = My.MyApplication.LANNEVEL.LocalDBName
                sqlParams.AuthorizationType = MsSqlAuthorizationType.SqlServer
                sqlParams.ServerName = My.MyApplication.LANNEVEL.LocalSQLServer
                sqlParams.UserName = My.MyApplication.LANNEVEL.LocalDBUsername
                sqlParams.Password = My.MyApplication.LANNEVEL.LocalDBPassword

                e.ConnectionParameters = sqlParams
            Else
                Dim sqlCEparams As New MsSqlCEConnectionParameters
                sqlCEparams.FileName = My.MyApplication.LANNEVEL.SoloDB
                sqlCEparams.Password = My.MyApplication.LANNEVEL.LocalDBPassword

                e.ConnectionParameters = sqlCEparams

            End If
        End If

    End Sub

    Private Sub rgrpDashboard_EditValueChanged(sender As Object, e As EventArgs) Handles rgrpDashboard.EditValueChanged
        ' Save runs before load so edits go to the dashboard being left, since LoadDashboard then
        ' repoints currentDashboard to the new file.
        SaveDashboard()
        LoadDashboard()
    End Sub

    Private Sub LoadDashboard()
        ' EditValue 0 maps to Appointments.xml and 1 to Referrals.xml; any other value returns
        ' early, leaving the viewer and currentDashboard unchanged.
        Dim selectedDash As Integer = CInt(rgrpDashboard.EditValue)
        Select Case selectedDash
            Case 0  ' Appointments
                dashBoardFileName = "Appointments.xml"
            Case 1  'Referrals
                dashBoardFileName = "Referrals.xml"
            Case Else
                ' Invoices Not available 
                Exit Sub
        End Select

        Dim previousDashboard As String = currentDashboard
        ' For example, user ID 7 choosing Referrals gives UserFiles\7\Referrals.xml.
        currentDashboard = IO.Path.Combine(IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, My.MyApplication.UserID.ToString), dashBoardFileName)

        If Not My.Computer.FileSystem.FileExists(currentDashboard) Then
            Dim defaultdash As String = IO.Path.Combine(IO.Path.Combine(My.MyApplication.LANNEVEL.UserFiles, "Dashboards"), dashBoardFileName)

            If My.Computer.FileSystem.FileExists(defaultdash) Then
                ' The template is copied only when the user has no copy yet; later loads reuse the
                ' user's saved layout.
                My.Computer.FileSystem.CopyFile(defaultdash, currentDashboard)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Dashboard Template not found", "Contact Support", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Restored so later saves still target the dashboard that is still shown.
                currentDashboard = previousDashboard
                Exit Sub
            End If

        End If

        DashboardViewer1.LoadDashboard(currentDashboard)

    End Sub


End Class
