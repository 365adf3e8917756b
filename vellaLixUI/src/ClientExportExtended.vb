' Loads a client list from the database into a grid and lets the user export it to Excel, print
' it, open a client or export contact details. The Get Data button runs GetData, which turns the
' radio group value into FromDate and ToDate. GetData_AllClients then picks one of two SQL
' templates, copies the reader rows into _clientExportTable, fills a computed ClientAge column and
' binds the table to grdClients. The radio value 100 is the only one that enables the custom date
' editors and the only one that reads them; Load seeds those editors with the last seven days.
Option Explicit On
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing.Design
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Filtering
Imports System.Drawing.Printing

Public Class ClientExportExtended


    ''' <summary>
    ''' Takes the first summary item off colFirstName before exporting and adds it back afterwards,
    ''' so the summary does not appear in the Excel output.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        'dont show sumamries in output to excel
        Dim sum As DevExpress.XtraGrid.GridColumnSummaryItem = Nothing
        If colFirstName.Summary.Count > 0 Then
            sum = colFirstName.Summary(0)
        End If
        colFirstName.Summary.Clear()
        MainForm.ExportReportToExcel(grdClients.DefaultView, "ClientExport", Nothing)
        If Not IsNothing(sum) Then
            colFirstName.Summary.Add(sum)
        End If
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        grdClients.ShowPrintPreview()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Property FromDate() As DateTime

    Public Property ToDate() As DateTime

    Private Sub GetData()

        MainForm.ShowNewWaitDialog("Generating report...")

        ' Radio values: 0 is all clients, 1, 3, 6 and 12 are that many months back from today, and
        ' 100 is the custom range from dteFrom and dteTo. Any other value leaves FromDate and
        ' ToDate as they were.
        Dim Filter As Integer = CInt(RadioGroup1.EditValue)


        If Filter = 0 Then 'all clients so should make for faster loading
            ' The all-clients query does not use FromDate or ToDate, so they are just reset here.
            ToDate = Nothing
            FromDate = Nothing
        ElseIf Filter = 1 Then
            ' 86399 seconds is one second short of a day, so ToDate becomes 23:59:59 today.
            ' FromDate is midnight on the same calendar day N months earlier.
            ToDate = DateAdd(DateInterval.Second, 86399, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -1, Date.Today)
        ElseIf Filter = 3 Then
            ToDate = DateAdd(DateInterval.Second, 86399, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -3, Date.Today)
        ElseIf Filter = 6 Then
            ToDate = DateAdd(DateInterval.Second, 86399, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -6, Date.Today)
        ElseIf Filter = 12 Then
            ToDate = DateAdd(DateInterval.Second, 86399, Date.Today)
            FromDate = DateAdd(DateInterval.Month, -12, Date.Today)
        ElseIf Filter = 100 Then
            ToDate = DateAdd(DateInterval.Second, 86399, dteTo.DateTime)
            FromDate = dteFrom.DateTime
        End If

        Try
            ' Value 0 chooses the all-clients template; every other value uses the date-period
            ' template with the dates set above.
            If CInt(RadioGroup1.EditValue) = 0 Then
                GetData_AllClients(True)
            Else
                GetData_AllClients(False)
            End If
        Catch ex As Exception
            XtraMessageBox.Show("Error retrieving Clients." & vbCrLf & ex.Message, "Client List Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            ' Runs whether or not the load failed, so the wait dialog is always closed.
            MainForm.HideNewWaitDialog()
        End Try

    End Sub

    ''' <summary>
    ''' All chooses the template. Both templates get 1 January of this year and 1 January of next
    ''' year as the half-open range for AppointmentsThisYear: as {0} and {1} in the all-clients
    ''' query, and as {2} and {3} in the period query.
    ''' </summary>
    Private Sub GetData_AllClients(ByVal All As Boolean)

        Dim cmd As IDbCommand = MPLicense.Config.getDBCommand
        With cmd
            If All Then
                .CommandText = String.Format(strSQL_AllClients, Format(New Date(Now.Year, 1, 1), "yyyy-MM-dd"), Format((New Date(Now.Year + 1, 1, 1)), "yyyy-MM-dd"))
            Else
                ' Only the yyyy-MM-dd part goes into the SQL, so the 23:59:59 time on ToDate is
                ' dropped. The query then compares AppointmentDate against midnight at the start
                ' of the end day.
                .CommandText = String.Format(strSQL_ClientsByDatePeriod, Format(FromDate, "yyyy-MM-dd"), Format(ToDate, "yyyy-MM-dd"), Format(New Date(Now.Year, 1, 1), "yyyy-MM-dd"), Format((New Date(Now.Year + 1, 1, 1)), "yyyy-MM-dd"))
            End If
            ' Opened here and closed in the Finally block below, even if the read throws.
            .Connection.Open()
            Dim dr As IDataReader = Nothing
            Try
            dr = .ExecuteReader
            ' Cleared on every load. If the reader returns no rows, the table stays Nothing and
            ' the grid is bound to Nothing.
            _clientExportTable = Nothing
            While dr.Read
                If IsNothing(_clientExportTable) Then
                    _clientExportTable = New DataTable

                    ' The columns are built once, on the first row, from the reader's schema, so
                    ' either query's column order works. ClientAge is added after them as the last
                    ' column.
                    Dim dt As DataTable = dr.GetSchemaTable
                    For Each currRow As DataRow In dt.Rows
                        _clientExportTable.Columns.Add(currRow.Item("ColumnName").ToString, Type.GetType(currRow.Item("DataType").ToString))
                    Next
                    'add extra columns
                    _clientExportTable.Columns.Add(New DataColumn("ClientAge", Type.GetType("System.Int32")))
                End If

                'next get data
                Dim newRow As DataRow = _clientExportTable.NewRow
                ' The array has one slot more than the reader has fields. GetValues fills the
                ' reader fields, and the trailing ClientAge slot stays empty. For example, the 18
                ' columns of the all-clients query give an array of 19.
                Dim objValues(_clientExportTable.Columns.Count - 1) As Object
                dr.GetValues(objValues)
                newRow.ItemArray = objValues
                _clientExportTable.Rows.Add(newRow)
            End While
            Finally
                If dr IsNot Nothing Then dr.Close()
                .Connection.Close()
            End Try
        End With
        cmd = Nothing

        'extra columns now added so update
        If Not IsNothing(_clientExportTable) Then
            ' ClientAge is set only where DateOfBirth is not null; other rows keep an empty age.
            For Each currRow As DataRow In _clientExportTable.Rows
                If Not IsDBNull(currRow.Item("DateOfBirth")) Then
                    currRow.Item("ClientAge") = Deklarit.Utils.DateTimeUtil.Age(CDate(currRow.Item("DateOfBirth")))
                End If
            Next
        End If

        ' Clearing DataMember makes the grid bind straight to the table instead of a named member.
        grdClients.DataMember = ""
        grdClients.DataSource = _clientExportTable

    End Sub

    Private _clientExportDataset As DataSet
    Public Property ClientExportDataset() As DataSet
        Get
            Return _clientExportDataset
        End Get
        Set(value As DataSet)
            _clientExportDataset = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the result of the most recent load. It is rebuilt on each call to GetData_AllClients
    ''' and is the grid's data source.
    ''' </summary>
    Private _clientExportTable As DataTable

    ''' <summary>
    ''' The date editors are enabled only for the custom range, the only case where GetData reads
    ''' them.
    ''' </summary>
    Private Sub RadioGroup1_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioGroup1.EditValueChanged
        Dim val As Integer = CInt(RadioGroup1.EditValue)
        If val = 100 Then
            dteTo.Enabled = True
            dteFrom.Enabled = True
        Else
            dteTo.Enabled = False
            dteFrom.Enabled = False
        End If

    End Sub

    Private Sub btnGetData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetData.Click
        ' Lets pending UI messages be processed before the blocking load starts.
        Application.DoEvents()
        GetData()
    End Sub

    ''' <summary>
    ''' Returns every client with ClientEntryTypeID 1, whether or not they have appointments.
    ''' Joining Appointments T1 gives one row per appointment, and DISTINCT collapses these back to
    ''' one row per client. For a client with no appointments, T1 is null, so AppointmentQty and
    ''' AppointmentsCancelled become 0 through COALESCE, while AppointmentsThisYear stays null.
    ''' </summary>
    Const strSQL_AllClients As String = "SELECT DISTINCT T3.FirstName, T3.LastName, T3.DateOfBirth, T3.Gender, T3.FriendlyClientID AS ClientID, T3.MailingList, T3.ClientEntryTypeID, T3.ThirdPartyBillableGUID, " _
                                          & "T3.Deceased, T4.Ethnicity, T3.ClientGUID,   " _
                                          & "COALESCE (a.AppointmentQty, 0) AS AppointmentQty, a.FirstAppointmentDate, a.LastAppointmentDate, COALESCE (b.AppointmentCancelled, 0) AS AppointmentsCancelled,   " _
                                          & "T2.UserFirstname + ' ' + T2.UserLastName AS PractitionerFullName, c.AppointmentsThisYear, T6.MaritalStatus " _
                                          & "FROM MaritalStatus AS T6 RIGHT OUTER JOIN  Client AS T3 ON T6.MaritalStatusGUID = T3.MaritalStatusGUID LEFT OUTER JOIN  " _
                                          & "(SELECT        ClientGUID, COUNT(AppointmentGUID) AS AppointmentsThisYear " _
                                          & "FROM  Appointments " _
                                          & "WHERE (AppointmentDate >= '{0}') AND (AppointmentDate < '{1}') AND (AppointmentCancelled = 0) " _
                                          & " GROUP BY ClientGUID) AS c ON T3.ClientGUID = c.ClientGUID LEFT OUTER JOIN " _
                                          & " Appointments AS T1 ON T3.ClientGUID = T1.ClientGUID LEFT OUTER JOIN " _
                                          & " Users AS T2 ON T3.ClientPractitionerID = T2.UserID LEFT OUTER JOIN " _
                                          & " Ethnicity AS T4 ON T4.EthnicityGUID = T3.EthnicityGUID LEFT OUTER JOIN " _
                                          & " (SELECT ClientGUID, COUNT(AppointmentGUID) AS AppointmentQty, MIN(AppointmentStartTime) AS FirstAppointmentDate, " _
                                          & "MAX(AppointmentStartTime) AS LastAppointmentDate  FROM  Appointments AS Appointments_2 GROUP BY ClientGUID) AS a ON a.ClientGUID = T1.ClientGUID LEFT OUTER JOIN " _
                                          & " (SELECT ClientGUID, COUNT(AppointmentCancelled) AS AppointmentCancelled FROM  Appointments AS Appointments_1  WHERE (AppointmentCancelled = 1) " _
                                          & "GROUP BY ClientGUID) AS b ON b.ClientGUID = T1.ClientGUID " _
                                          & "WHERE (T3.ClientEntryTypeID = 1) "


    ''' <summary>
    ''' Keeps only clients with at least one non-cancelled appointment between {0} and {1}, because
    ''' of the WHERE on T1. DISTINCT leaves one row per client, sorted by last name. AppointmentQty,
    ''' the first and last dates and the cancelled count cover all of the client's appointments, not
    ''' only those in the range. ClientGUID is the first column here.
    ''' </summary>
    Const strSQL_ClientsByDatePeriod As String = "SELECT DISTINCT TOP (100) PERCENT T1.ClientGUID, T3.FirstName, T3.LastName, T3.DateOfBirth, T3.Gender, T3.FriendlyClientID AS ClientID, T3.MailingList, " _
                                        & "T3.ClientEntryTypeID, T3.ThirdPartyBillableGUID, T3.Deceased, " _
                                        & " T4.Ethnicity, T2.UserFirstname + ' ' + T2.UserLastName AS PractitionerFullName, a.AppointmentsThisYear, " _
                                        & "B.AppointmentQty, B.FirstAppointmentDate, B.LastAppointmentDate, " _
                                        & " COALESCE (c.AppointmentCancelled, 0) AS AppointmentsCancelled, T6.MaritalStatus " _
                                        & "FROM  MaritalStatus AS T6 RIGHT OUTER JOIN  Client AS T3 ON T6.MaritalStatusGUID = T3.MaritalStatusGUID LEFT OUTER JOIN  Users AS T2 ON T3.ClientPractitionerID = T2.UserID " _
                                        & "LEFT OUTER JOIN (SELECT ClientGUID, COUNT(AppointmentGUID) AS AppointmentQty, MIN(AppointmentStartTime) AS FirstAppointmentDate, MAX(AppointmentStartTime) AS LastAppointmentDate FROM  Appointments AS Appointments_2 " _
                                        & "GROUP BY ClientGUID) AS B ON B.ClientGUID = T3.ClientGUID LEFT OUTER JOIN " _
                                        & "(SELECT ClientGUID, COUNT(AppointmentGUID) AS AppointmentsThisYear FROM  Appointments WHERE (AppointmentDate >= '{2}') AND (AppointmentDate < '{3}') " _
                                        & "AND (AppointmentCancelled = 0) GROUP BY ClientGUID) AS a ON T3.ClientGUID = a.ClientGUID LEFT OUTER JOIN " _
                                        & " Ethnicity AS T4 ON T4.EthnicityGUID = T3.EthnicityGUID RIGHT OUTER JOIN  Appointments AS T1 ON T3.ClientGUID = T1.ClientGUID LEFT OUTER JOIN " _
                                        & "(SELECT ClientGUID, COUNT(AppointmentCancelled) AS AppointmentCancelled FROM  Appointments AS Appointments_1 WHERE (AppointmentCancelled = 1) " _
                                        & "GROUP BY ClientGUID) AS c ON c.ClientGUID = T3.ClientGUID " _
                                        & "WHERE (T3.ClientEntryTypeID = 1) AND (T1.AppointmentDate >= '{0}') AND (T1.AppointmentDate <= '{1}') AND (T1.AppointmentCancelled = 0) " _
                                        & "ORDER BY T3.LastName "

    ''' <summary>
    ''' Does nothing when the grid is empty. Otherwise it hands the grid view to the dialog, which
    ''' decides what is exported.
    ''' </summary>
    Private Sub btnExportContactDetails_Click(sender As Object, e As EventArgs) Handles btnExportContactDetails.Click
        'check for rows
        If gvClients.RowCount = 0 Then Exit Sub

        'export selected options
        Using dlgCustomise As New ContactDetailExportForm(gvClients)
            dlgCustomise.ShowDialog()
        End Using

    End Sub
    ''' <summary>
    ''' Opens the focused row's client, using its colClientGUID value, in the running main form.
    ''' </summary>
    Private Sub btnGoToClient_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnGoToClient.ButtonClick

        MainForm.ShowNewWaitDialog("Loading Client record...")

        'load existing client record
        Dim IDClient As Guid = gvClients.GetFocusedRowCellValue(colClientGUID)
        ' Finds the main window by name among the open forms and calls GetClientView on that
        ' instance.
        Dim MainApplicationForm As MainForm = CType(My.Application.OpenForms("MainForm"), MainForm)
        MainApplicationForm.GetClientView(IDClient, False)

        MainForm.HideNewWaitDialog()

    End Sub

    Private Sub ClientExportExtended_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'apply filter panel and disable fitlers
        MainForm.GridShowFindPanelAndDisableFilters(gvClients)

        'set initial filters
        dteFrom.DateTime = DateAdd(DateInterval.Day, -7, Today)
        dteTo.DateTime = Today

    End Sub

    Private Sub chkFilter_CheckedChanged(sender As Object, e As EventArgs) Handles chkFilter.CheckedChanged
        ' Shows or hides the grid's auto-filter row to match the check box.
        gvClients.OptionsView.ShowAutoFilterRow = chkFilter.Checked
    End Sub
End Class
