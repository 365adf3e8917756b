' Reads appointments, joined to their client, practitioner user and optional item, from SQL Server
' in pages, either filtered by one column of the current appointment row or unfiltered. Each Scan
' routine sets the WHERE clause and picks one of three query shapes from startRow and maxRows. It
' then gets a command, binds the one filter parameter from rowAppointments, fetches a reader into
' AppointmentsSelect10, clears RcdFound6 and hands over to ScanLoadAppointments and
' LoadDataAppointments. ScanNextAppointments advances the reader and command left by the last Scan
' routine, so one of those routines must run first. The routines share the fields scmdbuf,
' cmAppointmentsSelect10, AppointmentsSelect10 and RcdFound6 rather than passing values.
Option Strict Off
Option Explicit On

Namespace MPBF.SQL
Partial Public Class AppointmentsDataAdapter
    Implements vellaLix.MPBF.IAppointmentsDataAdapter1
    Implements System.Data.IDataAdapter
    Implements vellaLix.MPBF.IAppointmentsDataAdapter
#Region "SQLCreatedDeclaration"


#End Region

    ''' <summary>
    ''' Selects the appointments whose AppointmentItemGUID equals that column of rowAppointments;
    ''' the three SQL texts below differ only in how many rows they return and from where.
    ''' </summary>
    Private Sub ScanByAppointmentItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' Kept in a field so the same clause is spliced into whichever query shape is chosen; the
        ' @AppointmentItemGUID placeholder is bound further down.
        m_WhereString = " WHERE TM1.[AppointmentItemGUID] = @AppointmentItemGUID"

        ' A negative maxRows means no limit, and the unpaged query below is used; zero or more
        ' builds a limited query.
        If (maxRows >= 0) Then
            If (startRow = 0) Then
                ' The first page needs no numbering: with maxRows 25 this is TOP 25, the first 25
                ' rows in AppointmentGUID order.
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString6 + "  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID]"
            Else
                ' Later pages number the filtered rows from 1 with ROW_NUMBER in the same
                ' AppointmentGUID order as the TOP query, so pages line up. The number is filtered
                ' in an outer query because SQL Server does not allow a window function in the
                ' inner WHERE. For startRow 50 and maxRows 25 this keeps rows 51 to 75.
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString6 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            ' Unlimited read: every matching row, still ordered by AppointmentGUID.
            scmdbuf = "SELECT " + m_SelectString6 + " FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID] "
        End If
        cmAppointmentsSelect10 = connDefault.GetCommand(scmdbuf, False)

        ' The parameter is added only when the command holds none, so a command that already
        ' carries one does not get a second; either way it sits at index 0 for the bind below.
        If cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentItemGUID", System.Data.DbType.Guid))
        End If
        ' The filter value comes from the current appointment row, so rowAppointments must hold an
        ' AppointmentItemGUID before this scan runs.
        cmAppointmentsSelect10.SetParameter(0, rowAppointments("AppointmentItemGUID"))

        ' The reader is kept in a field so ScanNextAppointments can keep reading it after this
        ' method returns.
        AppointmentsSelect10 = cmAppointmentsSelect10.FetchData()

        ' Clears the found count before the first row is loaded, so a count left by an earlier
        ' scan does not carry over.
        RcdFound6 = 0

        ' ScanLoadAppointments runs before LoadDataAppointments, which gets the same maxRows that
        ' shaped the query.
        ScanLoadAppointments()
        LoadDataAppointments(maxRows)
    End Sub
    ''' <summary>
    ''' Same flow as the item scan, filtered on ClientGUID; its value is bound through
    ''' SetParameterGuid rather than SetParameter.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[ClientGUID] = @ClientGUID"

        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString6 + "  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID]"
            Else
                ' Paging works as in the item scan: startRow 0 and maxRows 10 would use TOP 10,
                ' while startRow 10 keeps rows 11 to 20.
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString6 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString6 + " FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID] "
        End If
        cmAppointmentsSelect10 = connDefault.GetCommand(scmdbuf, False)

        If cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", System.Data.DbType.Guid))
        End If
        ' Binds the ClientGUID of the current appointment row to the single parameter at index 0.
        cmAppointmentsSelect10.SetParameterGuid(0, rowAppointments("ClientGUID"))

        AppointmentsSelect10 = cmAppointmentsSelect10.FetchData()

        RcdFound6 = 0

        ScanLoadAppointments()
        LoadDataAppointments(maxRows)
    End Sub
    ''' <summary>
    ''' Selects the appointments of the practitioner held in the current row's PractitionerID, which
    ''' is also the column the Users join matches on.
    ''' </summary>
    Private Sub ScanByPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[PractitionerID] = @PractitionerID"

        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString6 + "  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString6 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString6 + " FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID] "
        End If
        cmAppointmentsSelect10 = connDefault.GetCommand(scmdbuf, False)

        If cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            ' The parameter is typed Int32 here, matching an integer user id rather than a GUID.
            cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", System.Data.DbType.Int32))
        End If
        ' The bound value must convert to Int32 to match the parameter type declared above.
        cmAppointmentsSelect10.SetParameter(0, rowAppointments("PractitionerID"))

        AppointmentsSelect10 = cmAppointmentsSelect10.FetchData()

        RcdFound6 = 0

        ScanLoadAppointments()
        LoadDataAppointments(maxRows)
    End Sub
    ''' <summary>
    ''' Filters on AppointmentCreatedBy, an Int32 parameter taken from the current row; query shapes
    ''' and paging match the other scans.
    ''' </summary>
    Private Sub ScanByAppointmentCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[AppointmentCreatedBy] = @AppointmentCreatedBy"

        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString6 + "  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString6 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString6 + " FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID] "
        End If
        cmAppointmentsSelect10 = connDefault.GetCommand(scmdbuf, False)

        If cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            ' Declared as Int32 like the practitioner filter.
            cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentCreatedBy", System.Data.DbType.Int32))
        End If
        cmAppointmentsSelect10.SetParameter(0, rowAppointments("AppointmentCreatedBy"))

        AppointmentsSelect10 = cmAppointmentsSelect10.FetchData()

        RcdFound6 = 0

        ScanLoadAppointments()
        LoadDataAppointments(maxRows)
    End Sub
    ''' <summary>
    ''' Filters on the current row's LabelID, bound as an Int32 parameter, with the same paging
    ''' rules as the other scans.
    ''' </summary>
    Private Sub ScanByLabelID(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE TM1.[LabelID] = @LabelID"

        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString6 + "  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID]"
            Else
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString6 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString6 + " FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID] "
        End If
        cmAppointmentsSelect10 = connDefault.GetCommand(scmdbuf, False)

        If cmAppointmentsSelect10.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LabelID", System.Data.DbType.Int32))
        End If
        ' A LabelID that matches no appointment gives an empty reader; the later load steps then
        ' see no row.
        cmAppointmentsSelect10.SetParameter(0, rowAppointments("LabelID"))

        AppointmentsSelect10 = cmAppointmentsSelect10.FetchData()

        RcdFound6 = 0

        ScanLoadAppointments()
        LoadDataAppointments(maxRows)
    End Sub
    ''' <summary>
    ''' Unfiltered scan over all appointments with the same three paging shapes; no parameter is
    ''' declared or bound.
    ''' </summary>
    Private Sub ScanStartAppointments(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' An empty clause leaves each query without a WHERE, so TOP, ROW_NUMBER and the full read
        ' cover the whole joined set.
        m_WhereString = ""

        If (maxRows >= 0) Then
            If (startRow = 0) Then
                scmdbuf = "SELECT TOP " + maxRows.ToString() + "  " + m_SelectString6 + "  FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID]"
            Else
                ' Paging still applies without a filter: startRow 100 and maxRows 50 keeps rows
                ' 101 to 150 of all appointments.
                scmdbuf = " SELECT * FROM ( SELECT  " + m_SelectString6 + ", ROW_NUMBER() OVER  (  ORDER BY TM1.[AppointmentGUID] ) AS DK_PAGENUM   FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
            End If
        Else
            scmdbuf = "SELECT " + m_SelectString6 + " FROM ((([Appointments] TM1 WITH (NOLOCK) INNER JOIN [Client] T2 WITH (NOLOCK) ON T2.[ClientGUID] = TM1.[ClientGUID]) INNER JOIN [Users] T3 WITH (NOLOCK) ON T3.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T4 WITH (NOLOCK) ON T4.[ItemGUID] = TM1.[AppointmentItemGUID])" + m_WhereString + " ORDER BY TM1.[AppointmentGUID] "
        End If
        cmAppointmentsSelect10 = connDefault.GetCommand(scmdbuf, False)

        ' Runs with no parameters because the SQL has no placeholder.
        AppointmentsSelect10 = cmAppointmentsSelect10.FetchData()

        RcdFound6 = 0

        ScanLoadAppointments()
        LoadDataAppointments(maxRows)
    End Sub
    ''' <summary>
    ''' Advances the reader left by the last Scan routine by one row; it builds no SQL and does not
    ''' call LoadDataAppointments.
    ''' </summary>
    Private Sub ScanNextAppointments()

        ' Read returns False once the rows are used up, and that result is stored in HasMoreRows
        ' on the command.
        cmAppointmentsSelect10.HasMoreRows = AppointmentsSelect10.Read()

        ' Resets the found count before each row, as the Scan routines do before the first.
        RcdFound6 = 0

        ScanLoadAppointments()

    End Sub

End Class
End Namespace
