' Runs client searches as raw SQL through DataTableBuilder. Each search returns a DataTable with
' ClientGUID, FriendlyClientID, LastName, FirstName, PhoneNo, ReferralOrderNo, ReferralATAPSNo and
' EAPReferralNumber. GetClientsByAll matches names, IDs, phones and current referral numbers at
' once, while the other two methods each search one kind of field. The constructor only stores the
' view and opens the UnitOfWork exposed through Session, which the queries do not touch.
Imports vellaLix.MPBF
Imports DevExpress.Xpo

Public Class ClientSearchPresenterNew


#Region " Privates Variables "
    Private _session As UnitOfWork
    Private _view As IClientSearchNew
    ''' <summary>
    ''' None (-1) lies outside the searchable values. The later names are aliases sharing values
    ''' with the first group, so SearchByClient and ClientID reach the same Case.
    ''' </summary>
    Enum SearchByOption
        None = -1
        All = 0
        Name = 1
        Phone = 2
        ClientID = 3
        ReferenceNo = 4
        ATAPSNo = 5
        ' The names the search control's options use.
        SearchAll = All
        SearchByName = Name
        SearchByPhone = Phone
        SearchByClient = ClientID
        SearchbyReference = ReferenceNo
    End Enum
#End Region

#Region " Properties "
    Public Property Session() As UnitOfWork
        Get
            Return _session
        End Get
        Set(ByVal value As UnitOfWork)
            _session = value
        End Set
    End Property
#End Region

#Region " Constructors "
    ''' <summary>
    ''' No search runs here; callers invoke the query methods themselves.
    ''' </summary>
    Public Sub New(ByVal view As IClientSearchNew, ByVal searchOption As SearchByOption, ByVal searchText As String)
        _view = view
        Init(SearchByOption.None, searchText)
    End Sub
#End Region

#Region " Privates Methods "
    Private Sub Init(ByVal searchOption As SearchByOption, ByVal searchText As String)
        _session = New UnitOfWork(XpoDefault.DataLayer)
    End Sub


#End Region

#Region " Public Methods "


    ''' <summary>
    ''' ReferralOrderNo comes back as display markup. For example, order R12 with 3 of 10 visits
    ''' used gives 'R12  (&lt;b&gt;3/10&lt;/b&gt; &lt;i&gt;used&lt;/i&gt;)'. Each part is cast to
    ''' NVARCHAR(10), so longer order numbers are cut to 10 characters.
    ''' </summary>
    Public Function GetClientsByAll(ByVal searchText As String, LANNEVEL As QuadaLia) As DataTable
        Dim dtb As New DataTableBuilder

        ' The inner UNION ALL joins three sources. The first is clients whose names or
        ' FriendlyClientID contain the text. The second is clients with a non-blank phone that
        ' match by full name, ID or phone with spaces removed. The third is referral rows whose
        ' client matches by name or ID, or whose current referral number matches. The outer GROUP
        ' BY merges them per client, and because unused columns are '', MAX keeps any non-empty
        ' value.
        Dim sql As String = "SELECT DISTINCT ClientGUID, MAX(FriendlyClientID) AS FriendlyClientID, LastName, FirstName, " &
            "MAX(REPLACE(PhoneNo, ' ','')) AS PhoneNo, MAX(ReferralOrderNo) AS ReferralOrderNo, MAX(ReferralATAPSNo) AS ReferralATAPSNo, MAX(EAPReferralNumber) " &
            "AS EAPReferralNumber FROM (SELECT     ClientGUID, FriendlyClientID, LastName, FirstName, FirstName + ' ' + LastName AS FullName, '' AS PhoneNo, '' AS ReferralOrderNo, '' AS ReferralATAPSNo, '' AS EAPReferralNumber FROM " &
            "Client WHERE ([ClientEntryTypeID] = 1) AND ((LastName LIKE '%{0}%') OR (FirstName LIKE '%{0}%') OR (FirstName + ' ' + LastName LIKE '%{0}%') OR (FriendlyClientID LIKE '%{0}%') ) UNION ALL " &
            "SELECT DISTINCT A.ClientGUID, MAX(A.FriendlyClientID) AS FriendlyClientID, A.LastName, A.FirstName, A.FirstName + ' ' + A.LastName AS FullName, MAX(B.PhoneNo) AS PhoneNo, '' AS ReferralOrderNo,'' AS ReferralATAPSNo, '' AS EAPReferralNumber FROM Client AS A RIGHT OUTER " &
            "JOIN Phone AS B ON A.ClientGUID = B.ClientGUID WHERE (A.[ClientEntryTypeID] = 1) AND " &
            "( " &
            "(NOT (REPLACE(ISNULL(B.PhoneNo, ''),' ','') = '')) AND (A.FirstName + ' ' + A.LastName LIKE '%{0}%') " &
            "OR (NOT (REPLACE(ISNULL(B.PhoneNo, ''),' ','') = '')) AND (A.FriendlyClientID LIKE '%{0}%') " &
            "OR (REPLACE(ISNULL(B.PhoneNo, ''),' ','') LIKE '%{0}%') AND (NOT (REPLACE(ISNULL(B.PhoneNo, ''),' ','') = ''))) " &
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

        ' The Solo query differs only in its phone test, which matches PhoneNo as stored. For
        ' example, a stored '555 0100' is found by '5550' in the default query, where stripping
        ' gives 5550100, but not in the Solo query.
        If LANNEVEL.VersionType = "Solo" Then
            sql = "SELECT DISTINCT ClientGUID, MAX(FriendlyClientID) AS FriendlyClientID, LastName, FirstName, " &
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

        End If
 

        ' Single quotes are doubled so a name like O'Brien stays inside the literal. Every {0}
        ' receives the same text, and any % or _ in it still acts as a LIKE wildcard.
        Return dtb.GetDataTable(String.Format(sql, Replace(searchText, "'", "''")))
    End Function

    ''' <summary>
    ''' Returns one row per client with the greatest space-stripped phone. The LEFT OUTER JOIN keeps
    ''' clients who have no phone, with a null PhoneNo.
    ''' </summary>
    Public Function GetClientsByNameOrPhone(ByVal searchOption As SearchByOption, ByVal searchText As String, LANNEVEL As QuadaLia) As DataTable
        Dim dtb As New DataTableBuilder
        Dim sql As New System.Text.StringBuilder
        sql.Length = 0
        sql.Append("SELECT DISTINCT A.ClientGUID, MAX(A.FriendlyClientID) AS FriendlyClientID, A.LastName,A.FirstName, MAX(REPLACE(B.PhoneNo, ' ', '')) AS PhoneNo,'' AS ReferralOrderNo,'' AS ReferralATAPSNo,'' AS EAPReferralNumber FROM Client A LEFT OUTER JOIN Phone B ON A.ClientGUID = B.ClientGUID")
        ' Only ClientID, Name and Phone add a WHERE clause. All, None and the referral options
        ' leave the query unfiltered, so it returns every client of any ClientEntryTypeID.
        Select Case searchOption
            Case SearchByOption.ClientID
                sql.Append(String.Format(" WHERE (A.[ClientEntryTypeID] = 1) AND FriendlyClientID LIKE '%{0}%'", Replace(searchText, "'", "''")))
            Case SearchByOption.Name
                sql.Append(String.Format(" WHERE (A.[ClientEntryTypeID] = 1) AND A.FirstName + ' ' + A.LastName LIKE '%{0}%'", Replace(searchText, "'", "''")))
            Case SearchByOption.Phone
                ' As in GetClientsByAll, Solo matches the phone as stored, while the other branch
                ' strips spaces and treats a missing phone as ''.
                If LANNEVEL.VersionType = "Solo" Then
                    sql.Append(String.Format(" WHERE (A.[ClientEntryTypeID] = 1) AND PhoneNo LIKE '%{0}%'", Replace(searchText, "'", "''")))
                Else
                    sql.Append(String.Format(" WHERE (A.[ClientEntryTypeID] = 1) AND REPLACE(ISNULL(B.PhoneNo, ''),' ','') LIKE '%{0}%'", Replace(searchText, "'", "''")))
                End If

        End Select
        ' GROUP BY is needed because FriendlyClientID and PhoneNo are aggregated, and it collapses
        ' several joined Phone rows into one per client.
        sql.Append(" GROUP BY A.ClientGUID, A.LastName, A.FirstName")
        Return dtb.GetDataTable(sql.ToString)
    End Function
    ''' <summary>
    ''' Matches the text against any of the three referral numbers, current or not. DISTINCT removes
    ''' only identical rows, so a client with two matching referrals appears twice, and PhoneNo is
    ''' always ''.
    ''' </summary>
    Public Function GetClientsByReferral(ByVal searchOption As SearchByOption, ByVal searchText As String, LANNEVEL As QuadaLia) As DataTable
        Dim dtb As New DataTableBuilder
        Dim sql As New System.Text.StringBuilder
        sql.Length = 0
        sql.Append("SELECT DISTINCT A.ClientGUID, A.FriendlyClientID, A.LastName, A.FirstName, '' AS PhoneNo, C.ReferralOrderNo, C.ReferralATAPSNo, C.EAPReferralNumber FROM Client A RIGHT OUTER JOIN Referral C ON A.ClientGUID = C.ClientGUID")
        sql.Append(String.Format(" WHERE (A.[ClientEntryTypeID] = 1) AND (ReferralOrderNo LIKE '%{0}%' OR ReferralATAPSNo LIKE '%{0}%' OR EAPReferralNumber LIKE '%{0}%')", Replace(searchText, "'", "''")))
        Return dtb.GetDataTable(sql.ToString)
    End Function

#End Region

End Class
