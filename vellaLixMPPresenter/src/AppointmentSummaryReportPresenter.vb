' Builds the appointment list for a summary report over the view's date range. GetAppointmentList
' fills the two date placeholders of the shared strSQL query and loads the rows. It then drops
' rows whose AppointmentTypeID does not match the requested type and hands the table to the view.
' The view is fixed at construction, and StartDate and EndDate are read from it on each call.
Imports vellaLix.MPBF
Public Class AppointmentSummaryReportPresenter
    Private _view As IAppointmentSummaryReport


    Sub New(ByVal view As IAppointmentSummaryReport)
        Me._view = view
        Init()

    End Sub
    Private Sub Init()

    End Sub
    ''' <summary>
    ''' Placeholders {0} and {1} take ODBC timestamp literals. The inner joins drop appointments
    ''' without a matching location, practitioner or client. Rows with TypeID 4 are excluded, while
    ''' a null TypeID is kept.
    ''' </summary>
    Dim strSQL As String = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, TM1.[AppointmentNotes], TM1.[ClientHasArrived], T5.[ItemDescription], TM1.[AppointmentCancelled], T7.[Ethnicity], T6.[EthnicityGUID], TM1.[PractitionerID] AS PractitionerID, TM1.[LabelID] AS LabelID, T3.[Location], TM1.[TypeID], TM1.[AppointmentDate],  T2.[CancellationReason], TM1.[CancellationReasonGUID], TM1.[AppointmentTypeID], T6.[LastName] + ', ' + T6.[FirstName] AS ClientLastFirstName, T6.[FirstName] + ' ' + T6.[LastName] AS ClientFirstLastName, T4.[UserLastName] AS PractitionerLastName, T4.[UserFirstname] AS PractitionerFirstName , T4.[UserFirstName] + ' ' + T4.[UserLastName] AS PractitionerFullName, T5.GroupConsultation FROM (((((([Appointments] TM1 LEFT JOIN [CancellationReason] T2 ON T2.[CancellationReasonGUID] = TM1.[CancellationReasonGUID]) INNER JOIN [Locations] T3 ON T3.[LocationID] = TM1.[LabelID])  INNER JOIN [Users] T4 ON T4.[UserID] = TM1.[PractitionerID]) LEFT JOIN [Items] T5 ON T5.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Client] T6 ON T6.[ClientGUID] = TM1.[ClientGUID])  LEFT JOIN [Ethnicity] T7 ON T7.[EthnicityGUID] = T6.[EthnicityGUID]) WHERE (TM1.[AppointmentDate] >= {0} and TM1.[AppointmentDate] <= {1}) AND (TM1.[TypeID] <> 4 OR TM1.[TypeID] IS NULL)"

    Public Sub GetAppointmentList(ByVal AppointmentType As ApplicationEnums.AppointmentTypes)
        Dim xSQL As String
        Dim dt As DataTable
        Dim dtb As New DataTableBuilder
        ' Invariant culture keeps the literal in yyyy-MM-dd HH:mm:ss form whatever the machine
        ' locale is.
        Dim xStartDate As String = "{ts '" & _view.StartDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'}"
        ' Adding 86399 seconds makes the range cover the whole end day, so an EndDate at midnight
        ' becomes 23:59:59 of that day.
        Dim xEndDate As String = "{ts '" & (DateAdd(DateInterval.Second, 86399, _view.EndDate).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)) & "'}"
        xSQL = String.Format(strSQL, xStartDate, xEndDate)

        dt = dtb.GetDataTable(xSQL)

        Select Case AppointmentType
            Case ApplicationEnums.AppointmentTypes.All
                'do nothing.

            Case ApplicationEnums.AppointmentTypes.Appointments
                ' Walking backwards keeps the indexes of rows not yet visited valid. Delete only
                ' marks rows, and AcceptChanges below removes them.
                For i = dt.Rows.Count - 1 To 0 Step -1
                    If CInt(dt.Rows(i)("AppointmentTypeID")) <> 1 Then
                        dt.Rows(i).Delete()
                    End If
                Next i
            Case ApplicationEnums.AppointmentTypes.Meetings
                For i = dt.Rows.Count - 1 To 0 Step -1
                    If CInt(dt.Rows(i)("AppointmentTypeID")) <> 2 Then
                        dt.Rows(i).Delete()
                    End If
                Next i
        End Select
        dt.AcceptChanges()
        _view.AppointmentList = dt
    End Sub

End Class
