''' <summary>
''' Loads client details joined with referral reasons, supplements, medications, medical conditions
''' and ethnicity into a DataSet for a client report. The view's filtervalue chooses between the
''' plain query and a grouped query limited by how recently the client last had an appointment.
''' GetReportData runs the chosen text and builds a DataTable from the reader schema on the first
''' row. It passes the DataSet to the view's reportdata, or Nothing when no rows came back.
''' </summary>
Public Class ClientReportsPresenter


    ''' <summary>
    ''' Outer joins keep every client of entry type 1, even one without supplements, medications,
    ''' referrals or conditions. A client with several of these yields one row per combination, so
    ''' the same client can appear on many rows.
    ''' </summary>
    Const strSQL As String = "SELECT Client.ClientGUID, Client.FirstName, Client.LastName, Client.Gender, Client.DateOfBirth, ReferralReason.ReferralReason, Supplements.SupplementDescription, Medications.Medication, MedicalConditions.MedicalConditionDescription, " _
                                & " Ethnicity.Ethnicity, " _
                                & " Client.MailingList, ClientMedications.MedicationCurrent, ClientMedications.MedicationPast, ClientMedications.MedicationPastDate, ClientMedicalConditions.MedicalConditionCurrent, ClientMedicalConditions.MedicalConditionPast, ClientMedicalConditions.MedicalConditionPastDate" _
                                & " FROM Supplements INNER JOIN" _
                                & " ClientSupplements ON Supplements.SupplementGUID = ClientSupplements.SupplementGUID RIGHT OUTER JOIN" _
                                & " Ethnicity RIGHT OUTER JOIN" _
                                & " Client ON Ethnicity.EthnicityGUID = Client.EthnicityGUID ON ClientSupplements.ClientGUID = Client.ClientGUID LEFT OUTER JOIN" _
                                & " Medications INNER JOIN" _
                                & " ClientMedications ON Medications.MedicationGUID = ClientMedications.MedicationGUID ON " _
                                & " Client.ClientGUID = ClientMedications.ClientGUID LEFT OUTER JOIN" _
                                & " ReferralReason INNER JOIN" _
                                & " Referral ON ReferralReason.ReferralReasonGUID = Referral.ReferralReasonGUID ON Client.ClientGUID = Referral.ClientGUID LEFT OUTER JOIN" _
                                & " MedicalConditions INNER JOIN" _
                                & " ClientMedicalConditions ON MedicalConditions.MedicalConditionGUID = ClientMedicalConditions.MedicalConditionGUID ON " _
                                & " Client.ClientGUID = ClientMedicalConditions.ClientGUID WHERE     (Client.ClientEntryTypeID = 1)"

    ''' <summary>
    ''' Same columns plus LastApptDate. GROUP BY lists every other selected column, so
    ''' MAX(AppointmentDate) gives the latest appointment for each row combination. The text has no
    ''' HAVING clause; GetReportData appends one.
    ''' </summary>
    Const strSQLFiltered As String = "SELECT     Client.ClientGUID, Client.FirstName, Client.LastName, Client.Gender, Client.DateOfBirth, ReferralReason.ReferralReason, " _
                                        & "                      Supplements.SupplementDescription, Medications.Medication, MedicalConditions.MedicalConditionDescription, Ethnicity.Ethnicity,  " _
                                        & "                      Client.MailingList, MAX(Appointments.AppointmentDate) AS LastApptDate, ClientMedications.MedicationCurrent, ClientMedications.MedicationPast, ClientMedications.MedicationPastDate, ClientMedicalConditions.MedicalConditionCurrent, ClientMedicalConditions.MedicalConditionPast, ClientMedicalConditions.MedicalConditionPastDate " _
                                        & "                      FROM         Ethnicity RIGHT OUTER JOIN " _
                                        & "                      Appointments RIGHT OUTER JOIN " _
                                        & "                      Client ON Appointments.ClientGUID = Client.ClientGUID ON Ethnicity.EthnicityGUID = Client.EthnicityGUID LEFT OUTER JOIN " _
                                        & "                      Supplements INNER JOIN " _
                                        & "                      ClientSupplements ON Supplements.SupplementGUID = ClientSupplements.SupplementGUID ON  " _
                                        & "                      Client.ClientGUID = ClientSupplements.ClientGUID LEFT OUTER JOIN " _
                                        & "                      Medications INNER JOIN " _
                                        & "                      ClientMedications ON Medications.MedicationGUID = ClientMedications.MedicationGUID ON  " _
                                        & "                      Client.ClientGUID = ClientMedications.ClientGUID LEFT OUTER JOIN " _
                                        & "                      ReferralReason INNER JOIN " _
                                        & "                      Referral ON ReferralReason.ReferralReasonGUID = Referral.ReferralReasonGUID ON Client.ClientGUID = Referral.ClientGUID LEFT OUTER JOIN " _
                                        & "                      MedicalConditions INNER JOIN " _
                                        & "                      ClientMedicalConditions ON MedicalConditions.MedicalConditionGUID = ClientMedicalConditions.MedicalConditionGUID ON " _
                                        & "                      Client.ClientGUID = ClientMedicalConditions.ClientGUID WHERE     (Client.ClientEntryTypeID = 1) GROUP BY Client.ClientGUID, Client.FirstName, Client.LastName, Client.Gender, Client.DateOfBirth, ReferralReason.ReferralReason, " _
                                        & " Supplements.SupplementDescription, Medications.Medication, MedicalConditions.MedicalConditionDescription, Ethnicity.Ethnicity, " _
                                        & " Client.MailingList, ClientMedications.MedicationCurrent, ClientMedications.MedicationPast, ClientMedications.MedicationPastDate, ClientMedicalConditions.MedicalConditionCurrent, ClientMedicalConditions.MedicalConditionPast, ClientMedicalConditions.MedicalConditionPastDate "

    ''' <summary>
    ''' Set once in the constructor; it supplies filtervalue and receives reportdata.
    ''' </summary>
    Dim _view As IClientReports


    Sub New(ByVal view As IClientReports)
        Me._view = view

    End Sub

    Public Sub GetReportData()
        Dim cmd As System.Data.IDbCommand = MPLicense.Config.getDBCommand()
        Dim rdr As System.Data.IDataReader = Nothing
        Dim dts As New DataSet
        With cmd
            .CommandType = CommandType.Text

            ' Only the values 0, 1, 3, 6 and 12 set CommandText here, and each nonzero value is
            ' the look-back in months.
            Select Case _view.filtervalue
                Case 0
                    .CommandText = strSQL
                Case 1
                    ' Keeps groups whose latest appointment falls within the last month. Clients
                    ' with no appointments have a null MAX, fail the test and drop out.
                    .CommandText = String.Format("{0} HAVING      (MAX(Appointments.AppointmentDate) >= DATEADD(month, - 1, GETDATE()))", strSQLFiltered)
                Case 3
                    ' Example: with value 3, a client whose latest appointment was four months ago
                    ' fails the DATEADD(month, -3, GETDATE()) test and is left out, while one seen
                    ' last week stays.
                    .CommandText = String.Format("{0} HAVING      (MAX(Appointments.AppointmentDate) >= DATEADD(month, - 3, GETDATE()))", strSQLFiltered)
                Case 6
                    .CommandText = String.Format("{0} HAVING      (MAX(Appointments.AppointmentDate) >= DATEADD(month, - 6, GETDATE()))", strSQLFiltered)
                Case 12
                    .CommandText = String.Format("{0} HAVING      (MAX(Appointments.AppointmentDate) >= DATEADD(month, - 12, GETDATE()))", strSQLFiltered)
            End Select

            .Connection.Open()
            Try
            rdr = .ExecuteReader()
            Dim dt As DataTable = Nothing
            ' The DataTable is created lazily on the first row, so dt stays Nothing when the query
            ' returns no rows.
            Do While rdr.Read()
                If dt Is Nothing Then
                    dt = New DataTable
                    For Each row As DataRow In rdr.GetSchemaTable.Rows
                        ' Column names and types mirror the reader's schema, with each type
                        ' resolved from its DataType name.
                        dt.Columns.Add(row("ColumnName").ToString(), System.Type.GetType(row("DataType").ToString()))
                    Next
                End If
                Dim dr As DataRow = dt.NewRow()
                Dim values(dt.Columns.Count - 1) As Object
                rdr.GetValues(values)
                dr.ItemArray = values
                dt.Rows.Add(dr)
            Loop

            ' An empty result gives the view Nothing rather than an empty DataSet, so the view has
            ' to handle a null reportdata.
            If Not dt Is Nothing Then
                dts.Tables.Add(dt)
                ' The DataSet holds exactly this one table.
                _view.reportdata = dts
            Else
                _view.reportdata = Nothing
            End If
            Finally
                ' rdr starts as Nothing, so this check covers an ExecuteReader that threw before
                ' assigning it. The reader is closed before its connection.
                If rdr IsNot Nothing Then rdr.Close()
                .Connection.Close()
            End Try
        End With
    End Sub



End Class
