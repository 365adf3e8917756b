''' <summary>
''' Declares one write-only table for appointments not yet invoiced.
''' </summary>
Public Interface IAppointmentsNotInvoiced
    WriteOnly Property AppointmentsNotInvoicedList() As DataTable
End Interface
