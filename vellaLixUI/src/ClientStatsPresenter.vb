' Builds and runs a per-category client count report for the view, then hands the result back to
' it as a DataSet. The view supplies two inputs: filtertype selects which category table is
' counted, and filtervalue selects how many months back appointments may reach. The chosen SQL
' template gets an optional date clause spliced into its {0} placeholder before it runs on the
' connection from Config.getDBCommand. The reader's rows are copied into a new DataTable, which is
' stored in the view's reportdata.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports vellaLix
Imports vellaLix.mpBroadcast
Imports MPLicense
Imports DevExpress.XtraRichEdit


''' <summary>
''' Presenter that turns the filter choices held by an IClientStats view into report rows written
''' back to that same view.
''' </summary>
Public Class ClientStatsPresenter
    ''' <summary>
    ''' Supplied once through the constructor; it is both the source of the filters and the target
    ''' of the results.
    ''' </summary>
    Private _view As IClientStats
    Sub New(ByVal view As IClientStats)
        _view = view
    End Sub

    ''' <summary>
    ''' Unknown filter types or month values return before any connection is opened, leaving
    ''' reportdata at its previous value.
    ''' </summary>
    Protected Friend Sub GetReportData()
        Dim cmd As IDbCommand = Config.getDBCommand
        With cmd
            .CommandType = CommandType.Text

            Dim SQL As String = ""

            Select Case _view.filtertype

                Case "Medical Condition"

                    ' The inner DISTINCT/GROUP BY yields one row per description and client, so
                    ' the outer COUNT counts clients rather than appointments. For example, a
                    ' client with one condition and three past appointments adds 1, not 3.
                    SQL = "SELECT a.MedicalConditionDescription AS [Medical Condition], " & _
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

                Case "Medication"

                    ' This uses the same pattern keyed on Medication; its first column keeps its
                    ' own name because it has no alias.
                    SQL = "SELECT a.Medication, " & _
                                "COUNT(a.ClientGUID) AS [Quantity] " & _
                            "FROM (SELECT DISTINCT Medications.Medication, " & _
                                "ClientMedications.ClientGUID      " & _
                                "FROM ClientMedications      " & _
                                "INNER JOIN Medications      " & _
                                "ON ClientMedications.MedicationGUID = Medications.MedicationGUID                        " & _
                                "INNER JOIN Appointments " & _
                                "ON ClientMedications.ClientGUID  = Appointments.ClientGUID      " & _
                                "WHERE Appointments.AppointmentDate <= GETDATE() {0} " & _
                                "GROUP BY Medications.Medication, ClientMedications.ClientGUID) a " & _
                            "GROUP BY a.Medication"

                Case "Supplement"

                    SQL = "SELECT a.SupplementDescription AS [Supplement], " & _
                             "COUNT(a.ClientGUID) AS [Quantity] " & _
                            "FROM (SELECT DISTINCT Supplements.SupplementDescription, " & _
                            "ClientSupplements.ClientGUID       " & _
                            "FROM ClientSupplements       " & _
                            "INNER JOIN Supplements       " & _
                            "ON ClientSupplements.SupplementGUID = Supplements.SupplementGUID                        " & _
                            "INNER JOIN Appointments " & _
                            "ON ClientSupplements.ClientGUID = Appointments.ClientGUID       " & _
                            "WHERE Appointments.AppointmentDate <= GETDATE() {0} " & _
                            "GROUP BY Supplements.SupplementDescription, ClientSupplements.ClientGUID) a " & _
                    "GROUP BY a.SupplementDescription"

                Case "Referral Reason"

                    ' The join here starts from Referral, but it still counts each client once per
                    ' reason among those with a qualifying appointment.
                    SQL = "SELECT a.ReferralReason AS [Referral Reason], " & _
                                "COUNT(a.ClientGUID) AS [Quantity] " & _
                            "FROM (SELECT DISTINCT ReferralReason.ReferralReason, " & _
                                "Referral.ClientGUID " & _
                                "FROM Referral " & _
                                "INNER JOIN ReferralReason " & _
                                "ON ReferralReason.ReferralReasonGUID = Referral.ReferralReasonGUID" & _
                                       "  INNER JOIN Appointments " & _
                                        "ON Referral.ClientGUID = Appointments.ClientGUID  " & _
                                "WHERE Appointments.AppointmentDate <= GETDATE() {0} " & _
                                "GROUP BY ReferralReason.ReferralReason, Referral.ClientGUID) a " & _
                    "GROUP BY a.ReferralReason"

                ' Any other filter text leaves SQL empty, so the method stops here rather than
                ' running a blank command.
                Case Else
                    Return

            End Select


            ' 0 applies no lower date bound, so every appointment up to now qualifies; 1, 3, 6 and
            ' 12 are month windows.
            Select Case _view.filtervalue
                Case 0
                    .CommandText = String.Format(SQL, "")

                Case 1
                    ' With 1, the WHERE clause becomes "AppointmentDate <= GETDATE() AND
                    ' AppointmentDate >= one month ago".
                    .CommandText = String.Format(SQL, " AND Appointments.AppointmentDate >= DATEADD(month, - 1, GETDATE())")

                Case 3
                    .CommandText = String.Format(SQL, " AND Appointments.AppointmentDate >= DATEADD(month, - 3, GETDATE())")

                Case 6
                    .CommandText = String.Format(SQL, " AND Appointments.AppointmentDate >= DATEADD(month, - 6, GETDATE())")

                Case 12
                    .CommandText = String.Format(SQL, " AND Appointments.AppointmentDate >= DATEADD(month, - 12, GETDATE())")

                ' Month counts without a matching clause leave CommandText unset, so the method
                ' exits.
                Case 2, 4, 5, 7, 8, 9, 10, 11
                    Return

                Case Else
                    Return

            End Select

            ' The connection is opened here and is closed in the Finally block, along with the
            ' reader.
            .Connection.Open()

            Dim dr As IDataReader = Nothing
            Try
            dr = .ExecuteReader
            Dim ds As New System.Data.DataSet
            Dim table As DataTable = Nothing

            While dr.Read()
                ' The table is built lazily from the first row's schema, so a query that returns
                ' no rows never creates one.
                If table Is Nothing Then
                    table = New DataTable
                    Dim schemaTable As DataTable = dr.GetSchemaTable()

                    For Each row As DataRow In schemaTable.Rows
                        ' Each column takes its type from the schema's DataType name, such as the
                        ' .NET type behind COUNT, through Type.GetType.
                        table.Columns.Add(row("ColumnName").ToString,
                                          Type.GetType(row("DataType").ToString))
                    Next
                End If

                Dim tableRow As DataRow = table.NewRow()
                ' The array is sized to the column count, so GetValues fills one slot per column
                ' in the query's order.
                Dim itemArray(table.Columns.Count - 1) As Object

                dr.GetValues(itemArray)

                tableRow.ItemArray = itemArray
                table.Rows.Add(tableRow)

            End While

            ' An empty result sets reportdata to Nothing instead of an empty DataSet, and the view
            ' has to handle both.
            If table IsNot Nothing Then
                ds.Tables.Add(table)
                _view.reportdata = ds
            Else
                _view.reportdata = Nothing
            End If

            Finally
                ' The reader is closed before the connection, and both close even if reading
                ' throws.
                If dr IsNot Nothing Then dr.Close()
                .Connection.Close()
            End Try

        End With

    End Sub


End Class
