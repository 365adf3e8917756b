''' <summary>
''' Runs one fixed query for past appointments of clients with entry type 1 that no invoice item
''' references, newest first. It copies the reader's rows into a DataTable named Appointments. The
''' table's columns are built from the reader schema when the first row arrives, so the function
''' returns Nothing rather than an empty table when nothing matches.
''' </summary>
Public Class AppointmentsNotInvoicedPresenter

    Public Function GetAppointmentsNotInvoiced() As DataTable
        ' The left join to InvoicesItems with IS NULL keeps only appointments that lack an invoice
        ' line. GETDATE() is evaluated on the server, so the cutoff is the server's current time.
        Dim strSQL As String = "SELECT  Client.ClientGUID, Client.LastName, Client.FirstName, Appointments.AppointmentDate, " _
                                & " Appointments.AppointmentCancelled, Items.ItemDescription, Appointments.AppointmentGUID, Client.FirstName + ' ' + Client.LastName AS ClientFirstLastName," _
                                & " Client.LastName + ', ' + Client.FirstName AS ClientLastFirstName, Users.UserFirstname + ' ' + Users.UserLastName AS PractitionerFullName, CancellationReason.CancellationReason" _
                                & " FROM Appointments LEFT OUTER JOIN CancellationReason ON Appointments.CancellationReasonGUID = CancellationReason.CancellationReasonGUID" _
                                & " LEFT OUTER JOIN Users ON Appointments.PractitionerID = Users.UserID LEFT OUTER JOIN Client ON Appointments.ClientGUID = Client.ClientGUID" _
                                & " LEFT OUTER JOIN Items ON Appointments.AppointmentItemGUID = Items.ItemGUID LEFT OUTER JOIN InvoicesItems ON" _
                                & " Appointments.AppointmentGUID = InvoicesItems.InvoiceItemAppointmentGUID WHERE     (InvoicesItems.InvoiceItemAppointmentGUID IS NULL)" _
                                & " AND (Appointments.AppointmentDate <= GETDATE()) AND (Client.ClientEntryTypeID = 1) ORDER BY Appointments.AppointmentDate DESC"

        Dim cmd As System.Data.IDbCommand = MPLicense.Config.getDBCommand()
        Dim rdr As System.Data.IDataReader
        Dim dt As DataTable = Nothing
        Try
            With cmd
                .CommandText = strSQL
                .Connection.Open()
                rdr = .ExecuteReader()

                Do While rdr.Read()
                    If dt Is Nothing Then
                        dt = New DataTable("Appointments")
                        For Each row As DataRow In rdr.GetSchemaTable.Rows
                            ' Column types come from the schema's DataType name, resolved by
                            ' Type.GetType.
                            dt.Columns.Add(row("ColumnName").ToString(), System.Type.GetType(row("DataType").ToString()))
                        Next
                    End If
                    Dim dr As DataRow = dt.NewRow()
                    ' The values array is sized to the column count, so GetValues fills one slot
                    ' per column in reader order.
                    Dim values(dt.Columns.Count - 1) As Object
                    rdr.GetValues(values)
                    dr.ItemArray = values
                    dt.Rows.Add(dr)
                Loop
            End With
        Finally
            ' Runs even when the query throws, so the connection opened above does not stay open.
            cmd.Connection.Close()
        End Try
        Return dt

    End Function
End Class
