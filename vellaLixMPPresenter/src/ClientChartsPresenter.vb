' Builds the table behind a client's charts by joining each of the client's appointments to its
' consultation's seventy numeric fields, ordered by start time. Values that convert to zero are
' then blanked to DBNull. A row is kept only if a field ticked in the view's chart list still
' holds a positive number. The view is required because the parameterless constructor is private,
' and its list should be ticked before GetChartData is called.
Imports vellaLix.Data

Public Class ClientChartsPresenter

    Private ReadOnly _view As IClientCharts

    Public Sub New(ByVal view As IClientCharts)
        _view = view
    End Sub

    ''' <summary>
    ''' Private, so the presenter cannot be built without the view that IsFieldSelectedInList reads.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Function GetChartData(ByVal ClientGUID As Guid) As DataTable

        Dim db As New DataTableBuilder
        Dim stSQL As String = "SELECT Appointments.AppointmentDate, Appointments.ClientGUID, Appointments.AppointmentGUID, Appointments.AppointmentStartTime, Consultation.CNumeric1, Consultation.CNumeric2, " & _
                                    " Consultation.CNumeric3, Consultation.CNumeric4, Consultation.CNumeric5, Consultation.CNumeric6, Consultation.CNumeric7, Consultation.CNumeric8, " & _
                                    "  Consultation.CNumeric9, Consultation.CNumeric10, Consultation.CNumeric11, Consultation.CNumeric12, Consultation.CNumeric13, Consultation.CNumeric14, " & _
                                    "  Consultation.CNumeric15, Consultation.CNumeric16, Consultation.CNumeric17, Consultation.CNumeric18, Consultation.CNumeric19, Consultation.CNumeric20, " & _
                                    "  Consultation.CNumeric21, Consultation.CNumeric22, Consultation.CNumeric23, Consultation.CNumeric24, Consultation.CNumeric25, Consultation.CNumeric26, " & _
                                    "  Consultation.CNumeric27, Consultation.CNumeric28, Consultation.CNumeric29, Consultation.CNumeric30, Consultation.CNumeric31, Consultation.CNumeric32, " & _
                                    "  Consultation.CNumeric33, Consultation.CNumeric34, Consultation.CNumeric35, Consultation.CNumeric36, Consultation.CNumeric37, Consultation.CNumeric38, " & _
                                    "  Consultation.CNumeric39, Consultation.CNumeric40, Consultation.CNumeric41, Consultation.CNumeric42, Consultation.CNumeric43, Consultation.CNumeric44, " & _
                                    "  Consultation.CNumeric45, Consultation.CNumeric46, Consultation.CNumeric47, Consultation.CNumeric48, Consultation.CNumeric49, Consultation.CNumeric50, " & _
                                    "  Consultation.CNumeric51, Consultation.CNumeric52, Consultation.CNumeric53, Consultation.CNumeric54, Consultation.CNumeric55, Consultation.CNumeric56, " & _
                                    "  Consultation.CNumeric57, Consultation.CNumeric58, Consultation.CNumeric59, Consultation.CNumeric60, Consultation.CNumeric61, Consultation.CNumeric62, " & _
                                    "  Consultation.CNumeric63, Consultation.CNumeric64, Consultation.CNumeric65, Consultation.CNumeric66, Consultation.CNumeric67, Consultation.CNumeric68, " & _
                                    "  Consultation.CNumeric69, Consultation.CNumeric70  FROM Appointments INNER JOIN  " & _
                                    "    Consultation ON Appointments.AppointmentGUID = Consultation.AppointmentGUID  " & _
                                    " WHERE Appointments.ClientGUID = '{0}'  " & _
                                    " ORDER BY Appointments.AppointmentStartTime "

        ' The Guid is formatted into the quoted literal. Because of the inner join, appointments
        ' without a consultation never appear.
        Dim daChartData As DataTable = db.GetDataTable(String.Format(stSQL, ClientGUID))
        RemoveEmptyAppointments(daChartData)

        Return daChartData
    End Function

    Private Sub RemoveEmptyAppointments(ByVal daChartData As DataTable)

        Dim index As Integer = 0
        Dim rowsToRemove As New List(Of DataRow)

        ' Rows are only collected here and removed after the loop, because changing Rows while
        ' enumerating it makes the enumeration throw.
        For Each theRow As DataRow In daChartData.Rows
            index = index + 1
            For Each theDC As DataColumn In daChartData.Columns
                If theDC.ColumnName.StartsWith("CNumeric") Then
                    If Not theRow(theDC.ColumnName) Is DBNull.Value Then
                        ' Values that convert to zero become DBNull so the chart treats them as
                        ' missing. Convert.ToInt32 rounds, so 0.4 becomes 0 and is blanked, while
                        ' negative values are kept.
                        If Convert.ToInt32(theRow(theDC.ColumnName)) = 0 Or theRow(theDC.ColumnName) Is Nothing Then
                            theRow(theDC.ColumnName) = System.DBNull.Value
                        End If
                    End If
                End If
            Next
            ' This check runs after the blanking above. A row whose ticked fields are all zero or
            ' null is removed even if unticked fields hold data.
            If Not HasNumericValues(daChartData, theRow) Then
                rowsToRemove.Add(theRow)
            End If
        Next

        For Each theRow As DataRow In rowsToRemove
            daChartData.Rows.Remove(theRow)
        Next

        ' Commits the DBNull writes and the removals so the returned table reports no pending
        ' changes.
        daChartData.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Compares a column name with each chart list item's Value, ignoring case. It returns true
    ''' only when a matching item is checked, so a column with no matching item, such as
    ''' AppointmentDate, never counts.
    ''' </summary>
    Private Function IsFieldSelectedInList(ByVal fieldName As String) As Boolean
        For j As Integer = 0 To _view.ChartListBox.Items.Count - 1
            If _view.ChartListBox.Items(j).Value.ToString.ToLower.Equals(fieldName.ToLower) Then
                If _view.ChartListBox.Items(j).CheckState = CheckState.Checked Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns true at the first ticked column whose value is above zero. For example, a ticked
    ''' CNumeric3 holding 5 keeps the row, while the same column holding -2 does not.
    ''' </summary>
    Private Function HasNumericValues(ByVal daChartData As DataTable, ByVal theRow As DataRow) As Boolean
        For Each theDC As DataColumn In daChartData.Columns
            If IsFieldSelectedInList(theDC.ColumnName) And Not theRow(theDC.ColumnName) Is DBNull.Value Then
                If CInt(theRow(theDC.ColumnName)) > 0 Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

End Class
