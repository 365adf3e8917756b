' Each test seeds rows with SoloDatabase.Execute on the connection opened for its instance, fills
' a presenter's query with String.Format, runs it through SoloDatabase.Query and checks the
' DataTable. NewClient is the shared seeding helper. Row counts and Rows(0) checks assume the
' tables hold only the test's own rows plus those the database comes with. Among those are user 1,
' whose full name is "Default User", and location 0, named "Main". Dates seeded from Date.Today
' are compared with GETDATE() when the test runs, so their offsets sit well clear of each bound.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Xunit

' The program's own solo SQL that SQLite lacks, run on a database made from the shipped schema: one
' test for each rewrite. Rows go in through "?" parameters, as the solo adapters write them.
Public Class SqlCeDialectTests

    ''' <summary>
    ''' Because xUnit creates the class once per test, each test gets its own connection.
    ''' </summary>
    Private ReadOnly con As SqlCeConnection = SoloDatabase.Open()

    ''' <summary>
    ''' ClientEntryTypeID 1 is the value every client query here filters on, so seeded clients are
    ''' always candidates. The returned GUID lets a test pick out its row.
    ''' </summary>
    Private Function NewClient(ByVal firstName As String, ByVal lastName As String) As Guid
        Dim clientGUID As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [Client] ([ClientGUID], [FirstName], [LastName], [ClientEntryTypeID]) VALUES (?, ?, ?, ?)", clientGUID, firstName, lastName, 1)
        Return clientGUID
    End Function

    ' ClientSearchPresenterNew.GetClientsByNameOrPhone, by name.
    <Fact>
    Public Sub PlusJoinsText_ClientSearchByName()
        ' "Ann Lee" appears in neither name column alone. It matches only the concatenated
        ' FirstName + ' ' + LastName, so + must join text. Bob Ray is the row that must not match.
        Dim clientGUID As Guid = NewClient("Ann", "Lee")
        NewClient("Bob", "Ray")
        Dim sql As String = "SELECT DISTINCT A.ClientGUID, MAX(A.FriendlyClientID) AS FriendlyClientID, A.LastName,A.FirstName, MAX(REPLACE(B.PhoneNo, ' ', '')) AS PhoneNo,'' AS ReferralOrderNo,'' AS ReferralATAPSNo,'' AS EAPReferralNumber FROM Client A LEFT OUTER JOIN Phone B ON A.ClientGUID = B.ClientGUID" &
            String.Format(" WHERE (A.[ClientEntryTypeID] = 1) AND A.FirstName + ' ' + A.LastName LIKE '%{0}%'", "Ann Lee") &
            " GROUP BY A.ClientGUID, A.LastName, A.FirstName"

        Dim result As DataTable = SoloDatabase.Query(con, sql)

        Assert.Equal(1, result.Rows.Count)
        ' The value is compared with a Guid, so the column must come back as a Guid, not as text.
        Assert.Equal(clientGUID, result.Rows(0)("ClientGUID"))
    End Sub

    ' ClientSearchPresenterNew.GetClientsByAll, solo version, found by a current referral's order number.
    <Fact>
    Public Sub IsNull_ClientSearchByAllShowsReferralUse()
        ' EAPReferralQtyUsed is left unset, so ISNULL turns it into 0. The order number R7 with 6
        ' visits feeds the text asserted below.
        Dim clientGUID As Guid = NewClient("Ann", "Lee")
        SoloDatabase.Execute(con, "INSERT INTO [Referral] ([ReferralGUID], [ClientGUID], [ReferralOrderNo], [ReferralDurationNoOfVisits], [IsCurrentReferral]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), clientGUID, "R7", 6, True)
        Dim sql As String = "SELECT DISTINCT ClientGUID, MAX(FriendlyClientID) AS FriendlyClientID, LastName, FirstName, " &
               "MAX(REPLACE(PhoneNo, ' ','')) AS PhoneNo, MAX(ReferralOrderNo) AS ReferralOrderNo, MAX(ReferralATAPSNo) AS ReferralATAPSNo, MAX(EAPReferralNumber) " &
               "AS EAPReferralNumber FROM (SELECT     ClientGUID, FriendlyClientID, LastName, FirstName, FirstName + ' ' + LastName AS FullName, '' AS PhoneNo, '' AS ReferralOrderNo, '' AS ReferralATAPSNo, '' AS EAPReferralNumber FROM " &
               "Client WHERE ([ClientEntryTypeID] = 1) AND ((LastName LIKE '%{0}%') OR (FirstName LIKE '%{0}%') OR (FirstName + ' ' + LastName LIKE '%{0}%') OR (FriendlyClientID LIKE '%{0}%') ) UNION ALL " &
               "SELECT DISTINCT A.ClientGUID, MAX(A.FriendlyClientID) AS FriendlyClientID, A.LastName, A.FirstName, A.FirstName + ' ' + A.LastName AS FullName, MAX(B.PhoneNo) AS PhoneNo, '' AS ReferralOrderNo,'' AS ReferralATAPSNo, '' AS EAPReferralNumber FROM Client AS A RIGHT OUTER " &
               "JOIN Phone AS B ON A.ClientGUID = B.ClientGUID WHERE (A.[ClientEntryTypeID] = 1) AND " &
               "( " &
               "(NOT (REPLACE(ISNULL(B.PhoneNo, ''),' ','') = '')) AND (A.FirstName + ' ' + A.LastName LIKE '%{0}%') " &
               "OR (NOT (REPLACE(ISNULL(B.PhoneNo, ''),' ','') = '')) AND (A.FriendlyClientID LIKE '%{0}%') " &
               "OR (PhoneNo LIKE '%{0}%') AND (NOT (REPLACE(ISNULL(B.PhoneNo, ''),' ','') = ''))) " &
               "GROUP BY A.ClientGUID, A.LastName, A.FirstName " &
               "UNION ALL SELECT A.ClientGUID, A.FriendlyClientID, A.LastName, A.FirstName, A.FirstName + ' ' + A.LastName AS FullName, '' AS PhoneNo, CAST(ISNULL(C.ReferralOrderNo, '') AS NVARCHAR(10)) " &
               "+ '  (<b>' + CAST(ISNULL(C.EAPReferralQtyUsed, 0) AS NVARCHAR(10)) + '/' + CAST(ISNULL(C.ReferralDurationNoOfVisits, 0) AS NVARCHAR(10)) + '</b> <i>used</i>)' AS ReferralOrderNo, C.ReferralATAPSNo, C.EAPReferralNumber FROM Referral AS C LEFT" &
               " OUTER JOIN Client AS A ON A.ClientGUID = C.ClientGUID" &
               " WHERE  (A.[ClientEntryTypeID] = 1) AND   " &
               "( " &
                    "(A.FirstName + ' ' + A.LastName LIKE '%{0}%') " &
                    "OR (A.FriendlyClientID LIKE '%{0}%') " &
                    "OR (C.IsCurrentReferral = 1) AND (C.ReferralOrderNo LIKE '%{0}%') " &
                    "OR (C.IsCurrentReferral = 1) AND (C.ReferralATAPSNo LIKE '%{0}%') " &
                    "OR (C.IsCurrentReferral = 1) AND (C.EAPReferralNumber LIKE '%{0}%'))) AS MergedResult " &
                    "GROUP BY ClientGUID, LastName, FirstName, FullName ORDER BY LastName, FirstName"

        ' Every {0} in the query takes the same search text, R7.
        Dim result As DataTable = SoloDatabase.Query(con, String.Format(sql, "R7"))

        Assert.Equal(1, result.Rows.Count)
        ' The name and phone branches find nothing for "R7", and Ann has no phone rows. Only the
        ' referral branch yields her row, and MAX picks its text over the other branches' ''. The
        ' text is 'R7' + '  (<b>' + '0' + '/' + '6' + '</b> <i>used</i>)'.
        Assert.Equal("R7  (<b>0/6</b> <i>used</i>)", result.Rows(0)("ReferralOrderNo"))
    End Sub

    ' PaymentSummaryPresenter marks a payment banked on a day.
    <Fact>
    Public Sub ConvertDateTime_PaymentMarkedBanked()
        Dim glGUID As Guid = Guid.NewGuid()
        ' The row starts unbanked, so the update is what sets both columns.
        SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [GLTransactionTypeID], [GLPaymentBanked]) VALUES (?, ?, ?)", glGUID, 1, False)
        ' Style 102 is given a yyyy-MM-dd string, and the GUID is compared as quoted text.
        Dim Banked1SQL As String = "UPDATE GeneralLedger SET GLPaymentBanked = 1, GLPaymentBankedDate = CONVERT(DATETIME, '{0}', 102) WHERE GLGUID = '{1}'"

        ' Formatting with yyyy-MM-dd drops the 2 PM time, so the stored banked date is midnight on
        ' 31 March.
        SoloDatabase.Execute(con, String.Format(Banked1SQL, Format(#3/31/2024 2:00:00 PM#, "yyyy-MM-dd"), glGUID.ToString()))

        ' Rows(0) is the seeded row because it is the only GeneralLedger row.
        Dim row As DataRow = SoloDatabase.Query(con, "SELECT [GLPaymentBanked], [GLPaymentBankedDate] FROM [GeneralLedger]").Rows(0)
        Assert.True(CBool(row("GLPaymentBanked")))
        Assert.Equal(#3/31/2024#, row("GLPaymentBankedDate"))
    End Sub

    ' TransactionsPresenter's invoices and payments from one day through another, the whole last day
    ' included.
    <Fact>
    Public Sub DateAdd_TransactionsThroughTheWholeToDay()
        ' Of these rows, 1 March at midnight passes the inclusive From bound. The 31 March 3 PM
        ' row passes only because the To bound is moved to 1 April. The 1 April midnight row fails
        ' the strict < and the 29 February row falls before From. Every row is type 2 for
        ' practitioner 1.
        For Each day As Date In {#3/1/2024#, #3/31/2024 3:00:00 PM#, #4/1/2024#, #2/29/2024 11:59:00 PM#}
            SoloDatabase.Execute(con, "INSERT INTO [GeneralLedger] ([GLGUID], [GLTransactionTypeID], [GLTransactionDateTime], [GLAmount], [GLPractitionerID]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), 2, day, 10D, 1)
        Next
        Dim sqlExtendedInvoicePayments As String = "SELECT GeneralLedger.GLGUID, CASE WHEN GLTransactionTypeID = 2 THEN 'Invoice' ELSE 'Payment' END AS TransactionType, " & _
                                                    "GeneralLedger.GLID, GeneralLedger.GLTransactionDateTime, GeneralLedger.GLAmount, PaymentTypes.PaymentType, " & _
                                                    "GeneralLedger.ClientGUID, Client_1.ClientGUID AS Client, Locations.Location, Users.UserFirstname + ' ' + Users.UserLastName AS Practitioner, " & _
                                                    "x.InvoiceGST, y.PaymentGST FROM GeneralLedger LEFT OUTER JOIN " & _
                                                    "(SELECT GLGUID, SUM(GeneralLedgerPaymentGST) AS PaymentGST FROM GeneralLedgerPayment GROUP BY GLGUID) AS y ON GeneralLedger.GLGUID = y.GLGUID LEFT OUTER JOIN " & _
                                                    "(SELECT GLGUID, SUM(ItemGSTAmount * ItemQuantity) AS InvoiceGST FROM InvoicesItems GROUP BY GLGUID) AS x ON " & _
                                                    "GeneralLedger.GLGUID = x.GLGUID LEFT OUTER JOIN " & _
                                                    "Users ON GeneralLedger.GLPractitionerID = Users.UserID LEFT OUTER JOIN Locations ON GeneralLedger.GLLocationID = Locations.LocationID LEFT OUTER JOIN " & _
                                                    "Client AS Client_1 ON GeneralLedger.GLReferenceToClientGUID = Client_1.ClientGUID LEFT OUTER JOIN Client ON GeneralLedger.ClientGUID = Client.ClientGUID LEFT OUTER JOIN " & _
                                                    "PaymentTypes ON GeneralLedger.GLPaymentTypeGUID = PaymentTypes.PaymentTypeGUID WHERE ( GeneralLedger.GLTransactionDateTime >= CONVERT(DATETIME, '{0}', 102) ) AND ( GeneralLedger.GLTransactionDateTime < DATEADD(day, 1, CONVERT(DATETIME, '{1}', 102)) ) " & _
                                                    "ORDER BY GeneralLedger.GLTransactionDateTime DESC "

        ' The From and To days are passed as yyyy-MM-dd strings, and CONVERT style 102 must read
        ' them.
        Dim result As DataTable = SoloDatabase.Query(con, String.Format(sqlExtendedInvoicePayments, "2024-03-01", "2024-03-31"))

        ' DESC order puts 31 March 3 PM ahead of 1 March. This checks both the filtering and the
        ' sort.
        Assert.Equal({#3/31/2024 3:00:00 PM#, #3/1/2024#}, result.Rows.Cast(Of DataRow)().Select(Function(r) CDate(r("GLTransactionDateTime"))).ToArray())
        ' The row has no payment, item, location or client rows, so every LEFT OUTER JOIN must
        ' keep it. The practitioner name comes from joining user 1.
        Assert.Equal("Default User", result.Rows(0)("Practitioner"))
        Assert.Equal(10D, result.Rows(0)("GLAmount"))
    End Sub

    ' ClientStatsPresenter counts medical conditions of clients seen in the last month.
    <Fact>
    Public Sub GetDate_ClientStatsOfTheLastMonth()
        ' Three clients each have Asthma and one appointment. The one 10 days ago passes both
        ' bounds, since a month is at least 28 days. The one 10 days ahead fails the <= GETDATE()
        ' test, and the one 2 months back fails the DATEADD lower bound.
        Dim conditionGUID As Guid = Guid.NewGuid()
        SoloDatabase.Execute(con, "INSERT INTO [MedicalConditions] ([MedicalConditionGUID], [MedicalConditionDescription]) VALUES (?, ?)", conditionGUID, "Asthma")
        For Each appointmentDate As Date In {Date.Today.AddDays(-10), Date.Today.AddDays(10), Date.Today.AddMonths(-2)}
            Dim clientGUID As Guid = NewClient("Ann", "Lee")
            SoloDatabase.Execute(con, "INSERT INTO [ClientMedicalConditions] ([ClientMedicalConditionGUID], [ClientGUID], [MedicalConditionGUID]) VALUES (?, ?, ?)", Guid.NewGuid(), clientGUID, conditionGUID)
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate]) VALUES (?, ?, ?)", Guid.NewGuid(), clientGUID, appointmentDate)
        Next
        Dim SQL As String = "SELECT a.MedicalConditionDescription AS [Medical Condition], " & _
                                 "COUNT(a.ClientGUID) AS [Quantity] " & _
                        "FROM " & _
                                "(SELECT DISTINCT MedicalConditions.MedicalConditionDescription, " & _
                                "ClientMedicalConditions.ClientGUID " & _
                                "FROM ClientMedicalConditions " & _
                                "INNER JOIN MedicalConditions " & _
                                "ON ClientMedicalConditions.MedicalConditionGUID = " & _
                                        "MedicalConditions.MedicalConditionGUID " & _
                                "INNER JOIN Appointments ON " & _
                                        "ClientMedicalConditions.ClientGUID = " & _
                                        "Appointments.ClientGUID " & _
                                "WHERE Appointments.AppointmentDate <= GETDATE() {0} " & _
                                "GROUP BY MedicalConditions.MedicalConditionDescription , ClientMedicalConditions.ClientGUID) a " & _
                        "GROUP BY a.MedicalConditionDescription"

        ' {0} takes the extra lower bound one month before now, turning "seen so far" into "seen
        ' in the last month".
        Dim result As DataTable = SoloDatabase.Query(con, String.Format(SQL, " AND Appointments.AppointmentDate >= DATEADD(month, - 1, GETDATE())"))

        Assert.Equal("Asthma", result.Rows(0)("Medical Condition"))
        ' Quantity is compared with the Long 1L, so COUNT must come back as a 64-bit integer for
        ' Assert.Equal to pass.
        Assert.Equal(1L, result.Rows(0)("Quantity"))
    End Sub

    ' TemplateEditorDXPresenter's next appointment of a client.
    <Fact>
    Public Sub Top_NextAppointmentOfTheClient()
        Dim clientGUID As Guid = NewClient("Ann", "Lee")
        Dim otherGUID As Guid = NewClient("Bob", "Ray")
        ' Ann's appointment at +3 days is cancelled, the one at -2 days is past, and the one at +9
        ' comes later than +5. Bob's appointment at +1 belongs to another client, so +5 is the
        ' only right answer.
        For Each appointment In {Tuple.Create(clientGUID, Date.Today.AddDays(9), False), Tuple.Create(clientGUID, Date.Today.AddDays(3), True),
                                 Tuple.Create(clientGUID, Date.Today.AddDays(5), False), Tuple.Create(clientGUID, Date.Today.AddDays(-2), False),
                                 Tuple.Create(otherGUID, Date.Today.AddDays(1), False)}
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentCancelled]) VALUES (?, ?, ?, ?)", Guid.NewGuid(), appointment.Item1, appointment.Item2, appointment.Item3)
        Next

        ' TOP (1), with its parentheses and the bracketed column, must give just the earliest row
        ' left after the WHERE.
        Dim result As DataTable = SoloDatabase.Query(con, String.Format("SELECT TOP (1) (AppointmentDate) FROM Appointments WHERE AppointmentCancelled = 0 AND ClientGUID = '{0}' AND AppointmentDate > GETDATE() ORDER BY AppointmentDate", clientGUID))

        Assert.Equal(1, result.Rows.Count)
        ' CDate makes the check independent of the exact type the column comes back as.
        Assert.Equal(Date.Today.AddDays(5), CDate(result.Rows(0)(0)))
    End Sub

    ' IncomingSMSReportPresenter's replies in a date range, the dates written as ODBC timestamps.
    <Fact>
    Public Sub OdbcTimestamp_IncomingSMSReport()
        ' The 11 AM reply is dropped by SMSResult = 100. The 9 March reply is dropped by the
        ' exclusive upper bound, leaving only the 10 AM reply.
        For Each contact In {Tuple.Create(#3/2/2024 10:00:00 AM#, 100), Tuple.Create(#3/2/2024 11:00:00 AM#, 1), Tuple.Create(#3/9/2024#, 100)}
            SoloDatabase.Execute(con, "INSERT INTO [Contacts] ([ContactGUID], [ContactDate], [SMSResult]) VALUES (?, ?, ?)", Guid.NewGuid(), contact.Item1, contact.Item2)
        Next
        Dim startDate As Date = #3/1/2024#
        Dim endDate As Date = #3/8/2024#
        ' The dates go in as ODBC {ts '...'} escapes written with the invariant culture, so the
        ' separators never follow the machine's culture. The upper bound is endDate plus one day,
        ' 2024-03-09 00:00:00, and it is compared with a strict <.
        Dim ReportQueryString As String = String.Format(
                                      "SELECT     Contacts.ContactGUID, Contacts.ClientGUID, Contacts.SMSResult, Contacts.ContactDate, Contacts.ContactTime, Contacts.MessageDetail, " &
                                      "Contacts.SMSMsgID, Contacts.SMSSessionID, Contacts.ReminderAppointmentDate, Task.Completed " &
                                      "FROM Contacts " &
                                      "LEFT OUTER JOIN Task ON Contacts.ContactGUID = Task.ContactGUID " &
                                      "WHERE [ContactDate] >= {0} AND [ContactDate] < {1} " & _
                                      "AND (Contacts.SMSResult = 100)",
                                      "{ts '" + startDate.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'}",
                                      "{ts '" + DateAdd(DateInterval.Day, 1, endDate).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'}")

        Dim result As DataTable = SoloDatabase.Query(con, ReportQueryString)

        Assert.Equal(1, result.Rows.Count)
        Assert.Equal(#3/2/2024 10:00:00 AM#, result.Rows(0)("ContactDate"))
    End Sub

    ' AuditLogPresenter's entries from one day up to another.
    <Fact>
    Public Sub NoLock_AuditLogOfADateRange()
        ' The 5 March and 1 March rows fall inside the range, 1 March only because >= is
        ' inclusive. The 10 March midnight row is excluded by the strict < '2024-03-10'.
        For Each auditDate As Date In {#3/5/2024 10:00:00 AM#, #3/10/2024#, #3/1/2024#}
            SoloDatabase.Execute(con, "INSERT INTO [AuditLog] ([AuditID], [AuditDateTime], [AuditUserID]) VALUES (?, ?, ?)", Guid.NewGuid(), auditDate, 1)
        Next
        ' The WITH (NOLOCK) table hint must be accepted, and plain quoted date strings must
        ' compare against the datetime column.
        Dim strSQLALL As String = "SELECT * FROM AuditLog WITH (NOLOCK) WHERE AuditDateTime >= '{0}' AND AuditDateTime < '{1}' ORDER BY AuditDateTime DESC"

        Dim result As DataTable = SoloDatabase.Query(con, String.Format(strSQLALL, "2024-03-01", "2024-03-10"))

        Assert.Equal({#3/5/2024 10:00:00 AM#, #3/1/2024#}, result.Rows.Cast(Of DataRow)().Select(Function(r) CDate(r("AuditDateTime"))).ToArray())
    End Sub

    ' TemplateEditorDXPresenter's appointment merge fields: the length in minutes, through joins that
    ' T-SQL nests without brackets.
    <Fact>
    Public Sub DateDiffAndNestedJoins_AppointmentMergeFields()
        Dim appointmentGUID As Guid = Guid.NewGuid()
        ' The start and end are 9:00 and 9:50, so DATEDIFF in minutes gives 50. PractitionerID 1
        ' and LabelID 0 join to the database's own user and location rows.
        SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentEndTime], [PractitionerID], [LabelID]) VALUES (?, ?, ?, ?, ?, ?, ?)",
                             appointmentGUID, NewClient("Ann", "Lee"), #3/5/2024#, #3/5/2024 9:00:00 AM#, #3/5/2024 9:50:00 AM#, 1, 0)
        ' The final ON T7.PostcodeGUID = T6.PostcodeGUID belongs to the RIGHT OUTER JOIN written
        ' before the Appointments joins, so that join wraps the whole inner chain. The location
        ' has no postcode match, and the right join still keeps the appointment row with empty
        ' postcode and state columns.
        Dim _strSQL_ApptBase As String = "SELECT        TM1.AppointmentGUID, TM1.AppointmentStartTime, TM1.AppointmentDate, DATEDIFF(mi, TM1.AppointmentStartTime, TM1.AppointmentEndTime) AS AppointmentDuration, " & _
                            "T5.UserFirstname AS PractitionerFirstName,  T5.UserLastName AS PractitionerLastName,  " & _
                            "T5.UserFirstname + ' ' + T5.UserLastName AS PractitionerFullName, T5.UserTitleGUID AS PractitionerTitleGUID, T4.Title AS PractitionerTitle, TM1.LabelID, T6.Location, T6.LocationAddressLine1,  " & _
                            "T6.LocationAddressLine2, T6.PostcodeGUID, " & _
                            "T7.Postcode AS LocationPostcode, T6.LocationPhone, T6.LocationEmail, T6.LocationFax,  " & _
                            "T7.Suburb AS LocationSuburb, TM1.ClientGUID, T2.ClientLastUpdatedBy, TM1.PractitionerID, " & _
                            "T8.StateRegion AS LocationState FROM  " & _
                            "StateRegion AS T8 RIGHT OUTER JOIN Postcode AS T7 ON T8.StateID = T7.StateID RIGHT OUTER JOIN " & _
                            "Appointments AS TM1 INNER JOIN Client AS T2 ON T2.ClientGUID = TM1.ClientGUID INNER JOIN " & _
                            "Users AS T5 ON T5.UserID = TM1.PractitionerID INNER JOIN " & _
                            "Locations AS T6 ON T6.LocationID = TM1.LabelID LEFT OUTER JOIN " & _
                            "Titles AS T4 ON T5.UserTitleGUID = T4.TitleGUID ON T7.PostcodeGUID = T6.PostcodeGUID " & _
                            "WHERE TM1.AppointmentGUID = '{0}'"

        Dim result As DataTable = SoloDatabase.Query(con, String.Format(_strSQL_ApptBase, appointmentGUID.ToString))

        Assert.Equal(1, result.Rows.Count)
        ' DATEDIFF's result is compared with the Long 50L, so it must come back as a 64-bit
        ' integer.
        Assert.Equal(50L, result.Rows(0)("AppointmentDuration"))
        Assert.Equal("Default User", result.Rows(0)("PractitionerFullName"))
        Assert.Equal("Main", result.Rows(0)("Location"))
    End Sub

    ' ClientExportExtended's clients seen in a period, the To day included as T-SQL reads a date
    ' without a time (midnight); also TOP (100) PERCENT.
    <Fact>
    Public Sub DateWithoutTime_ClientExportThroughTheToDay()
        Dim lastDayClient As Guid = NewClient("Ann", "Lee")
        ' Ann's appointment is on the To day and Bob's is the day after. AppointmentDate holds
        ' midnight, and the start time is 9 AM that day.
        For Each appointment In {Tuple.Create(lastDayClient, #3/31/2024#), Tuple.Create(NewClient("Bob", "Ray"), #4/1/2024#)}
            SoloDatabase.Execute(con, "INSERT INTO [Appointments] ([AppointmentGUID], [ClientGUID], [AppointmentDate], [AppointmentStartTime], [AppointmentCancelled]) VALUES (?, ?, ?, ?, ?)", Guid.NewGuid(), appointment.Item1, appointment.Item2, appointment.Item2.AddHours(9), False)
        Next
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
        Dim FromDate As Date = #3/1/2024#
        ' ToDate is 31 March 23:59:59, but the yyyy-MM-dd format below cuts it to '2024-03-31'.
        ' That is midnight, and <= still keeps Ann's midnight AppointmentDate while dropping Bob's
        ' on 1 April.
        Dim ToDate As Date = DateAdd(DateInterval.Second, 86399, #3/31/2024#)

        ' {2} and {3} bound the AppointmentsThisYear count to 2024.
        Dim result As DataTable = SoloDatabase.Query(con, String.Format(strSQL_ClientsByDatePeriod, Format(FromDate, "yyyy-MM-dd"), Format(ToDate, "yyyy-MM-dd"), "2024-01-01", "2025-01-01"))

        ' Only Ann remains, and DISTINCT folds her joined rows into one.
        Assert.Equal({lastDayClient}, result.Rows.Cast(Of DataRow)().Select(Function(r) CType(r("ClientGUID"), Guid)).ToArray())
        ' Ann's single non-cancelled 2024 appointment gives 1, which must come back as a Long.
        Assert.Equal(1L, result.Rows(0)("AppointmentsThisYear"))
    End Sub

    ' Config.setDBOptionValue falls back on a SqlCeException when its statement fails.
    <Fact>
    Public Sub FailingStatement_RaisesSqlCeException()
        ' Execute must let the failure surface as a SqlCeException rather than wrap it in another
        ' type, since that exact type is what the caller catches.
        Assert.Throws(Of SqlCeException)(Sub() SoloDatabase.Execute(con, "Update Options set value = value_ + 1 where option_ = '{0}'"))
    End Sub

End Class
