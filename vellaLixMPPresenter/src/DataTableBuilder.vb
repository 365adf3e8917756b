''' <summary>
''' Runs SQL text through the configured database command and copies the results into in-memory
''' DataTables. Both SQL methods open the command's connection and build columns from the reader's
''' schema table, using the trimmed column name and the .NET type named by the DataType entry. They
''' copy each record with GetValues and close the connection in a Finally block. The statement
''' variant adds a running Balance column summed over Amount. The third overload instead appends
''' scheduler time intervals as rows for one practitioner, optionally into a table the caller
''' already holds.
''' </summary>
Public Class DataTableBuilder

    Public Function GetDataTable(ByVal strSQL As String) As DataTable

        Dim command As IDbCommand = MPLicense.Config.getDBCommand
        Dim datareader As IDataReader
        Dim schema As DataTable
        Dim schemarow As DataRow
        Dim datatable As DataTable = Nothing
        Dim datarow As DataRow
        Dim rowvalues() As Object

        Try
            With command
                .CommandText = strSQL
                ' Only the network version sets the 120-second timeout; otherwise the command
                ' keeps whatever timeout the configured command already carries.
                If MPLicense.Config.getIsNetworkVersion Then
                    .CommandTimeout = 120        ' Maximum allowable time for commands
                End If
                .Connection.Open()
                datareader = .ExecuteReader
                datatable = New DataTable("Table1")

                schema = datareader.GetSchemaTable
                For Each schemarow In schema.Rows
                    datatable.Columns.Add(Trim(schemarow("ColumnName").ToString), System.Type.GetType(schemarow("DataType").ToString))
                Next

                Do While datareader.Read
                    datarow = datatable.NewRow
                    ' Sized to the column count so GetValues fills one slot per schema column and
                    ' ItemArray gets an array of matching length.
                    ReDim rowvalues(datatable.Columns.Count - 1)
                    datareader.GetValues(rowvalues)
                    datarow.ItemArray = rowvalues
                    datatable.Rows.Add(datarow)
                Loop

            End With
        Finally
            ' Closing in Finally releases the connection even when the query or a row copy throws;
            ' the exception still propagates.
            command.Connection.Close()
        End Try
        GetDataTable = datatable
    End Function

    Public Function GetDataTableStatement(ByVal strSQL As String) As DataTable

        Dim command As IDbCommand = MPLicense.Config.getDBCommand
        Dim datareader As IDataReader
        Dim schema As DataTable
        Dim schemarow As DataRow
        Dim datatable As DataTable = Nothing
        Dim datarow As DataRow
        Dim rowvalues() As Object
        Dim balance As Double

        Try
            With command
                .CommandText = strSQL
                .Connection.Open()
                datareader = .ExecuteReader
                Do While datareader.Read
                    ' The table is built lazily on the first record, so a query returning no rows
                    ' leaves the result as Nothing rather than an empty table.
                    If datatable Is Nothing Then
                        datatable = New DataTable("Table1")

                        schema = datareader.GetSchemaTable
                        For Each schemarow In schema.Rows
                            datatable.Columns.Add(Trim(schemarow("ColumnName").ToString), System.Type.GetType(schemarow("DataType").ToString))
                        Next
                    End If

                    datarow = datatable.NewRow
                    ReDim rowvalues(datatable.Columns.Count - 1)
                    datareader.GetValues(rowvalues)
                    datarow.ItemArray = rowvalues
                    datatable.Rows.Add(datarow)
                Loop
                If Not IsNothing(datatable) Then
                    datatable.Columns.Add("Balance", System.Type.GetType("System.Double"))
                    balance = 0.0
                    ' Rows are summed in reader order, so the SQL's ordering decides the balances:
                    ' amounts 10, -3 and 5 give Balance 10, 7 and 12. Every row needs a numeric
                    ' Amount, since CDbl is applied to each.
                    For Each datarow In datatable.Rows
                        balance = balance + CDbl(datarow("Amount"))
                        datarow("Balance") = balance
                    Next
                End If

            End With
        Finally
            command.Connection.Close()
        End Try
        GetDataTableStatement = datatable

    End Function

    Public Function GetDataTable(ByVal appointmentCollection As DevExpress.XtraScheduler.TimeIntervalCollection, ByVal PractitionerID As Integer, Optional ByVal datatable As DataTable = Nothing) As DataTable

        Dim mydatatable As DataTable
        Dim mydatarow As DataRow

        If IsNothing(datatable) Then
            mydatatable = New DataTable
            mydatatable.Columns.Add("PractitionerID")
        Else
            mydatatable = datatable
        End If

        ' Cells are set by position, so a passed-in table must already have at least four columns
        ' in the order practitioner ID, start, end, duration.
        For Each appointment As DevExpress.XtraScheduler.TimeInterval In appointmentCollection
            mydatarow = mydatatable.NewRow
            With mydatarow
                .Item(0) = PractitionerID
                .Item(1) = appointment.Start
                .Item(2) = appointment.End
                .Item(3) = appointment.Duration
            End With
            mydatatable.Rows.Add(mydatarow)
        Next

        GetDataTable = mydatatable

    End Function

End Class
