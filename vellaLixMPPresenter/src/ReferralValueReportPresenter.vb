' Builds and runs a referral income report that sums invoice amounts (transaction type 2) within a
' date range, grouped by referrer name. It can cover client referrers, medical referrers, or both
' combined. Init fills three SQL templates with {0} start and {1} end placeholders.
' GetReferralValueReport rebuilds them, formats in the escaped StartDate and EndDate, and loads
' the result through a command the caller supplies.
Imports DevExpress.XtraEditors

Public Class ReferralValueReportPresenter

    ''' <summary>
    ''' The dates are held as text and placed inside CONVERT(DATETIME, '...', 102), so they must be
    ''' in a form SQL Server accepts for style 102.
    ''' </summary>
    Private _endDate As String
    Private _startDate As String
    Private str_ReferralValueReport_Medical As System.Text.StringBuilder = New System.Text.StringBuilder
    Private str_ReferralValueReport_Client As System.Text.StringBuilder = New System.Text.StringBuilder
    Private str_ReferralValueReport_All As System.Text.StringBuilder = New System.Text.StringBuilder
    Private _view As IReferralValueReport

    Public Property StartDate() As String
        Get
            Return _startDate
        End Get
        Set(value As String)
            _startDate = value
        End Set
    End Property
    Public Property EndDate() As String
        Get
            Return _endDate
        End Get
        Set(value As String)
            _endDate = value
        End Set
    End Property

    Sub New(view As IReferralValueReport)
        _view = view

        Init()
    End Sub

    ''' <summary>
    ''' Setting Length to 0 empties each builder first, so repeated calls do not append the text
    ''' twice. The Client and Medical builders must be filled before _All, because _All copies their
    ''' current text.
    ''' </summary>
    Private Sub Init()

        str_ReferralValueReport_Client.Length = 0
        str_ReferralValueReport_Client.Append(" SELECT Client_Referrer.firstname + ' '")
        str_ReferralValueReport_Client.Append("       + Client_Referrer.lastname      AS ReferrerName,")
        str_ReferralValueReport_Client.Append("       'Client' AS ReferrerType,")
        str_ReferralValueReport_Client.Append("       Sum(generalledger.glamount) AS Income")
        str_ReferralValueReport_Client.Append(" FROM   client")
        str_ReferralValueReport_Client.Append("       INNER JOIN generalledger")
        str_ReferralValueReport_Client.Append("               ON client.clientguid = generalledger.clientguid")
        ' This self-join pairs each client with the client named in referredbyclient. Being an
        ' inner join, it leaves out clients who have no referring client.
        str_ReferralValueReport_Client.Append("       INNER JOIN client AS Client_Referrer")
        str_ReferralValueReport_Client.Append("               ON client.referredbyclient = Client_Referrer.clientguid")
        str_ReferralValueReport_Client.Append(" WHERE  ( generalledger.gltransactiondatetime >=")
        str_ReferralValueReport_Client.Append("                CONVERT(DATETIME, '{0}', 102) )")
        ' The start date is inclusive and the end date exclusive, so adjacent ranges sharing a
        ' boundary never count an invoice twice.
        str_ReferralValueReport_Client.Append("       AND ( generalledger.gltransactiontypeid = 2 )")
        str_ReferralValueReport_Client.Append("       AND ( generalledger.gltransactiondatetime <")
        str_ReferralValueReport_Client.Append("                 CONVERT(DATETIME, '{1}', 102) )")
        str_ReferralValueReport_Client.Append(" GROUP  BY Client_Referrer.firstname + ' '")
        str_ReferralValueReport_Client.Append("          + Client_Referrer.lastname")

        str_ReferralValueReport_Medical.Length = 0
        str_ReferralValueReport_Medical.Append(" SELECT referrers.referrerfirstname + ' '")
        str_ReferralValueReport_Medical.Append("       + referrers.referrerlastname AS ReferrerName,")
        str_ReferralValueReport_Medical.Append("       'Medical' AS ReferrerType,")
        str_ReferralValueReport_Medical.Append("       Sum(generalledger.glamount)  AS Income")
        str_ReferralValueReport_Medical.Append(" FROM   client")
        ' DISTINCT collapses repeated referral rows for the same client and referrer, so each
        ' invoice is summed once per referrer. A client with two different referrers has its
        ' income counted under both.
        str_ReferralValueReport_Medical.Append("       INNER JOIN (SELECT DISTINCT clientguid, referrerguid FROM referral) AS referral")
        str_ReferralValueReport_Medical.Append("               ON client.clientguid = referral.clientguid")
        str_ReferralValueReport_Medical.Append("       INNER JOIN generalledger")
        str_ReferralValueReport_Medical.Append("               ON client.clientguid = generalledger.clientguid")
        str_ReferralValueReport_Medical.Append("       INNER JOIN referrers")
        str_ReferralValueReport_Medical.Append("               ON referral.referrerguid = referrers.referrerguid")
        str_ReferralValueReport_Medical.Append(" WHERE  ( generalledger.gltransactiondatetime >=")
        str_ReferralValueReport_Medical.Append("                CONVERT(DATETIME, '{0}', 102) )")
        str_ReferralValueReport_Medical.Append("       AND ( generalledger.gltransactiontypeid = 2 )")
        str_ReferralValueReport_Medical.Append("       AND ( generalledger.gltransactiondatetime <")
        str_ReferralValueReport_Medical.Append("                 CONVERT(DATETIME, '{1}', 102) )")
        str_ReferralValueReport_Medical.Append(" GROUP  BY referrers.referrerfirstname + ' '")
        str_ReferralValueReport_Medical.Append("          + referrers.referrerlastname  ")

        ' UNION ALL keeps rows from both halves even when name and income match, and ReferrerType
        ' tells them apart.
        str_ReferralValueReport_All.Length = 0
        str_ReferralValueReport_All.Append(str_ReferralValueReport_Client.ToString)
        str_ReferralValueReport_All.Append(" UNION ALL ")
        str_ReferralValueReport_All.Append(str_ReferralValueReport_Medical.ToString)

    End Sub

    ''' <summary>
    ''' Doubling single quotes keeps a quote in the date text from ending the SQL literal. Nothing
    ''' is passed through, and String.Format then inserts it as empty text.
    ''' </summary>
    Private Shared Function EscapeSqlText(value As String) As String
        If value Is Nothing Then Return Nothing
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The caller's command must already have a connection. It is opened here and closed in Finally
    ''' whether or not the query succeeds. On error the message is shown and Nothing is returned. A
    ''' ReportType matching no case leaves CommandText as it was.
    ''' </summary>
    Public Function GetReferralValueReport(cmd As IDbCommand, ReportType As Integer) As DataTable
        Dim dt As DataTable = New DataTable

        Try
            With cmd
                .CommandType = CommandType.Text
                ' The templates are rebuilt before each report.
                Init()
                Select Case ReportType
                    Case CommonEnumerations.ReferralValueReportType.All
                        .CommandText = String.Format(str_ReferralValueReport_All.ToString, EscapeSqlText(StartDate), EscapeSqlText(EndDate))
                    Case CommonEnumerations.ReferralValueReportType.Medical
                        .CommandText = String.Format(str_ReferralValueReport_Medical.ToString, EscapeSqlText(StartDate), EscapeSqlText(EndDate))
                    Case CommonEnumerations.ReferralValueReportType.Clients
                        .CommandText = String.Format(str_ReferralValueReport_Client.ToString, EscapeSqlText(StartDate), EscapeSqlText(EndDate))
                End Select


                .Connection.Open()
                dt.Load(.ExecuteReader)
            End With
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetReferralValueReport")
            Return Nothing
        Finally
            ' This runs on every exit, including the Return Nothing in the Catch block.
            cmd.Connection.Close()
        End Try


        Return dt

    End Function

End Class
