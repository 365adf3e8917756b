' Produces tab-separated export files of customers, items, item sales and payments. Each Get
' method runs SQL kept in the project resources and returns a table for the caller to show or
' filter. The matching Export method takes the resulting DataView, turns it into text with
' CreateStringBuilder and writes it with ExportFile. The shared DateFormat decides how every date
' column is written.
Imports System
Imports System.Text
Imports System.IO
Imports System.Globalization
Imports System.Data
Imports vellaLix.MPBF
Imports vellaLix.Data

Public Class MYOB

   ''' <summary>
   ''' Format string for DateTime cells in every export; shared by all callers.
   ''' </summary>
   Public Shared DateFormat As String

   Private Shared Function Customers() As DataTable
      Dim strSQL As String = My.Resources.CustomerSQL
      Dim dtb As New DataTableBuilder
      Return dtb.GetDataTable(strSQL)
   End Function

   Private Shared Function Items() As DataTable
      Dim strSQL As String = My.Resources.ItemSQL
      Dim dtb As New DataTableBuilder
      Return dtb.GetDataTable(strSQL)
   End Function

   Private Shared Function ItemSales(ByVal startDate As DateTime, ByVal endDate As DateTime) As DataTable
      Dim strSQL As String = My.Resources.ItemSalesSQL

      Dim dtb As New DataTableBuilder
      ' Dates go in as ODBC {ts ...} literals built in invariant culture; the resource SQL takes
      ' them as {0} and {1}, with the end moved one day past endDate.
      Dim StartDateString As String = String.Format("{{ts '{0}'}}", startDate.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
      Dim EndDateString As String = String.Format("{{ts '{0}'}}", 
                                                  DateAdd(DateInterval.Day, 1, endDate).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
      Return dtb.GetDataTable(String.Format(strSQL, StartDateString, EndDateString))
   End Function


   ' convenience method
   Public Shared Function GetCustomers() As DataTable
      Return Customers()
   End Function

   Public Shared Sub ExportCustomers(fname As String, dv As DataView)
      Dim dtb As DataTable = dv.ToTable()
      Dim bldr As StringBuilder = CreateStringBuilder(dtb, "")
      ExportFile(bldr, fname)
   End Sub

   ' convenience method
   Public Shared Function GetItemSales(StartDate As DateTime, EndDate As DateTime) As DataTable
      Return ItemSales(StartDate, EndDate)
   End Function

   Public Shared Sub ExportItemSales(fname As String, dv As DataView)
      ' Sorting by invoice number keeps each invoice's lines together, so CreateStringBuilder
      ' inserts one blank line per invoice.
      dv.Sort = ("Invoice No.")
      Dim dtb As DataTable = dv.ToTable()
      Dim bldr As StringBuilder = CreateStringBuilder(dtb, "Invoice No.")
      ExportFile(bldr, fname)
   End Sub

   ' convenience method
   Public Shared Function GetItems() As DataTable
      Return Items()
   End Function

   Public Shared Sub ExportItems(fname As String, dv As DataView)
      Dim dtb As DataTable = dv.ToTable()
      Dim bldr As StringBuilder = CreateStringBuilder(dtb, "")
      ExportFile(bldr, fname)
   End Sub

   ' convenience method
   Public Shared Function GetPayments(DepositAccountNo As String, StartDate As Date, EndDate As Date) As DataTable
      Return Payments(DepositAccountNo, StartDate, EndDate)
   End Function

   Public Shared Function ExportPayments(fname As String, dv As DataView) As Integer
      Dim dtb As DataTable = dv.ToTable()
      Dim bldr As System.Text.StringBuilder = CreateStringBuilder(dtb, "ID No.")
      ExportFile(bldr, fname)
      ' Always 0; callers get no row count from it.
      Return 0
   End Function

   Private Shared Function Payments(accNo As String, startDate As DateTime, endDate As DateTime) As DataTable
      Dim strSQL As String = My.Resources.PaymentSQL

      Dim dtb As New DataTableBuilder
      Dim StartDateString As String = String.Format("{{ts '{0}'}}", startDate.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
      Dim EndDateString As String = String.Format("{{ts '{0}'}}",
                                                  DateAdd(DateInterval.Day, 1, endDate).ToString("yyyy-MM-dd HH:mm:ss",
                                                                                                 CultureInfo.InvariantCulture))
      ' The resource SQL takes the account number as {0} and the dates as {1} and {2}.
      Return dtb.GetDataTable(String.Format(strSQL, accNo, StartDateString, EndDateString))
   End Function

   ' Generl Export Routines
   Private Shared Function CreateStringBuilder(dt As DataTable, ByVal RecordDelimiterFieldName As String) As System.Text.StringBuilder

      Dim bldr As New System.Text.StringBuilder
      If IsNothing(dt) Then
         Return bldr
      End If

      Dim iColumns As Integer = dt.Columns.Count

      Dim i As Integer
      ' build column headers
      Dim PreviousDelimiter As String = ""
      For i = 0 To iColumns - 1
         bldr.Append(dt.Columns(i).ColumnName)
         If iColumns - 1 <> i Then
            bldr.Append(ControlChars.Tab)
         End If
      Next
      bldr.Append(Environment.NewLine)

      Dim j As Integer
      For Each row As DataRow In dt.Rows

         If Not RecordDelimiterFieldName.Equals(String.Empty) Then
            If Not row.Item(RecordDelimiterFieldName).ToString.Equals(PreviousDelimiter) Then
               bldr.Append(Environment.NewLine)
            End If
            PreviousDelimiter = row.Item(RecordDelimiterFieldName).ToString
         End If

         For j = 0 To iColumns - 1

            ' Dates use MYOB.DateFormat; null dates fall through to ToString and so write an empty
            ' field.
            If dt.Columns(j).DataType.Equals(GetType(System.DateTime)) AndAlso Not IsDBNull(row.Item(j)) Then
               bldr.Append(Format(row.Item(j), MYOB.DateFormat))
            Else
               bldr.Append(row.Item(j).ToString())
            End If

            If (iColumns - 1 <> j) Then
               bldr.Append(ControlChars.Tab)
            End If
         Next
         bldr.Append(Environment.NewLine)
      Next

      Return bldr
   End Function

   Private Shared Sub ExportFile(ByVal bldr As StringBuilder, fname As String)
      ' FileMode.Create replaces any existing file at fname.
      Dim FS As New FileStream(fname, FileMode.Create)
      Dim SW As New StreamWriter(FS)
      SW.Write(bldr.ToString)
      SW.Flush()
      SW.Close()
   End Sub

End Class
