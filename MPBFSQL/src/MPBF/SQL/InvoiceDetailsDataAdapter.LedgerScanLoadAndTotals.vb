' Loads GeneralLedger rows, with their InvoicesItems children, into InvoiceDetailsSet, and sums
' invoice item figures onto a ledger row. A ScanBy or ScanStart method builds a paged SELECT,
' binds the key value taken from rowGeneralLedger, and fetches a reader into GeneralLedgerSelect9.
' ScanLoadGeneralledger copies the current record into rowGeneralLedger. LoadDataGeneralledger
' then cycles through ScanLoad, LoadRow, CreateNewRow and ScanNext until the reader or the row
' limit runs out, and closes the reader. If any ledger row was loaded, the items are scanned with
' the same filter and paging. RcdFound39, cmGeneralLedgerSelect9, GeneralLedgerSelect9 and
' rowGeneralLedger are class-level state that these calls hand from one to the next.
Imports System.Data.SqlTypes

Imports Deklarit.Data
Imports Deklarit.Validation
Imports Deklarit.BusinessFramework

Imports vellaLix.MPBF
Imports vellaLix.MPBF.Reports

Namespace MPBF.SQL

Partial Public Class InvoiceDetailsDataAdapter
   Implements vellaLix.MPBF.IInvoiceDetailsDataAdapter1, System.Data.IDataAdapter, vellaLix.MPBF.IInvoiceDetailsDataAdapter


   ''' <summary>
   ''' Binds the practitioner id held in rowGeneralLedger as the first parameter of the given
   ''' command. The Int32 parameter is added only when the command has none, so a command that
   ''' already carries it does not get a duplicate.
   ''' </summary>
   Private Sub SetParametersGLPractitionerIDGeneralledger(ByVal m_Command As ReadWriteCommand)
      If m_Command.IDbCommand.Parameters.Count  = 0 Then
         m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPractitionerID", DbType.Int32))
      End If
      m_Command.SetParameter(0, rowGeneralLedger("GLPractitionerID"))
   End Sub


   ''' <summary>
   ''' Fetches ledger rows whose GLEntryCreatedBy equals the value already on rowGeneralLedger,
   ''' ordered by GLGUID, then loads them and their invoice items; a negative maxRows means no row
   ''' limit.
   ''' </summary>
   Private Sub ScanByGLEntryCreatedBy(startRow As Int32, maxRows As Int32)
      m_WhereString  = " WHERE TM1.[GLEntryCreatedBy] = @GLEntryCreatedBy"

      ' There are three query shapes. With startRow 0 the query uses TOP maxRows. A later page
      ' numbers rows with ROW_NUMBER over GLGUID and keeps rows startRow+1 through
      ' startRow+maxRows, so startRow 20 and maxRows 10 give rows 21 to 30. A negative maxRows
      ' selects every matching row.
      If maxRows >= 0 Then
         If startRow = 0 Then
            scmdbuf  = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString39 & "  FROM [GeneralLedger] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GLGUID]" + ""
         Else
            scmdbuf  = " SELECT * FROM ( SELECT  " & m_SelectString39 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[GLGUID] ) AS DK_PAGENUM   FROM [GeneralLedger] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString() & ""
         End If
      Else
         scmdbuf  = "SELECT " & m_SelectString39 & " FROM [GeneralLedger] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GLGUID] " + ""
      End If
      cmGeneralLedgerSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmGeneralLedgerSelect9.IDbCommand.Parameters.Count  = 0 Then
         cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLEntryCreatedBy", DbType.Int32))
      End If
      ' The filter value is read from rowGeneralLedger, so the caller must set GLEntryCreatedBy on
      ' that row before this scan runs.
      cmGeneralLedgerSelect9.SetParameter(0, rowGeneralLedger("GLEntryCreatedBy"))
      GeneralLedgerSelect9  = cmGeneralLedgerSelect9.FetchData()
      ' RcdFound39 is cleared before the first load so that it ends at 1 only when the reader had
      ' a current record.
      RcdFound39  = 0
      ScanLoadGeneralledger()

      LoadDataGeneralledger(maxRows)
      ' Items are fetched only when at least one ledger row was loaded. The same WHERE text,
      ' paging arguments and key value are handed to the item command, so the items are limited
      ' the same way.
      If RcdFound39  > 0 Then
         SubLvlScanStartInvoicesitems(m_WhereString, startRow, maxRows)
         SetParametersGLEntryCreatedByGeneralledger(cmInvoicesItemsSelect2)
         SubLvlFetchInvoicesitems()
         SubLoadDataInvoicesitems()
      End If
   End Sub

   ''' <summary>
   ''' Binds GLEntryCreatedBy from rowGeneralLedger to the item command, adding the parameter only
   ''' when the command has none.
   ''' </summary>
   Private Sub SetParametersGLEntryCreatedByGeneralledger(ByVal m_Command As ReadWriteCommand)
      If m_Command.IDbCommand.Parameters.Count  = 0 Then
         m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLEntryCreatedBy", DbType.Int32))
      End If
      m_Command.SetParameter(0, rowGeneralLedger("GLEntryCreatedBy"))
   End Sub


   ''' <summary>
   ''' Follows the same flow as ScanByGLEntryCreatedBy but filters on GLLocationID, which is also
   ''' read from rowGeneralLedger.
   ''' </summary>
   Private Sub ScanByGLLocationID(startRow As Int32, maxRows As Int32)
      m_WhereString  = " WHERE TM1.[GLLocationID] = @GLLocationID"

      If maxRows >= 0 Then
         If startRow = 0 Then
            scmdbuf  = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString39 & "  FROM [GeneralLedger] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GLGUID]" + ""
         Else
            scmdbuf  = " SELECT * FROM ( SELECT  " & m_SelectString39 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[GLGUID] ) AS DK_PAGENUM   FROM [GeneralLedger] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString() & ""
         End If
      Else
         scmdbuf  = "SELECT " & m_SelectString39 & " FROM [GeneralLedger] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GLGUID] " + ""
      End If
      cmGeneralLedgerSelect9 = connDefault.GetCommand(scmdbuf, False)
      If cmGeneralLedgerSelect9.IDbCommand.Parameters.Count  = 0 Then
         cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", DbType.Int32))
      End If
      cmGeneralLedgerSelect9.SetParameter(0, rowGeneralLedger("GLLocationID"))
      GeneralLedgerSelect9  = cmGeneralLedgerSelect9.FetchData()
      RcdFound39  = 0
      ScanLoadGeneralledger()

      LoadDataGeneralledger(maxRows)
      If RcdFound39  > 0 Then
         SubLvlScanStartInvoicesitems(m_WhereString, startRow, maxRows)
         SetParametersGLLocationIDGeneralledger(cmInvoicesItemsSelect2)
         SubLvlFetchInvoicesitems()
         SubLoadDataInvoicesitems()
      End If
   End Sub

   Private Sub SetParametersGLLocationIDGeneralledger(ByVal m_Command As ReadWriteCommand)
      If m_Command.IDbCommand.Parameters.Count  = 0 Then
         m_Command.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", DbType.Int32))
      End If
      m_Command.SetParameter(0, rowGeneralLedger("GLLocationID"))
   End Sub


   ''' <summary>
   ''' This is the unfiltered form. The WHERE string is empty, so the query covers all of
   ''' GeneralLedger, paged and ordered by GLGUID as in the filtered scans, and no ledger parameter
   ''' is bound.
   ''' </summary>
   Private Sub ScanStartGeneralledger(startRow As Int32, maxRows As Int32)
      m_WhereString  = ""
      If maxRows >= 0 Then
         If startRow = 0 Then
            scmdbuf  = "SELECT TOP " & maxRows.ToString() & "  " & m_SelectString39 & "  FROM [GeneralLedger] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GLGUID]" + ""
         Else
            scmdbuf  = " SELECT * FROM ( SELECT  " & m_SelectString39 & ", ROW_NUMBER() OVER  (  ORDER BY TM1.[GLGUID] ) AS DK_PAGENUM   FROM [GeneralLedger] TM1 WITH (NOLOCK) " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString() & ""
         End If
      Else
         scmdbuf  = "SELECT " & m_SelectString39 & " FROM [GeneralLedger] TM1 WITH (NOLOCK)" & m_WhereString & " ORDER BY TM1.[GLGUID] " + ""
      End If
      cmGeneralLedgerSelect9 = connDefault.GetCommand(scmdbuf, False)
      GeneralLedgerSelect9  = cmGeneralLedgerSelect9.FetchData()
      RcdFound39  = 0
      ScanLoadGeneralledger()

      LoadDataGeneralledger(maxRows)
      If RcdFound39  > 0 Then
         SubLvlScanStartInvoicesitems(m_WhereString, startRow, maxRows)
         SetParametersGeneralledgerGeneralledger(cmInvoicesItemsSelect2)
         SubLvlFetchInvoicesitems()
         SubLoadDataInvoicesitems()
      End If
   End Sub

   ''' <summary>
   ''' Has no body because the unfiltered scan has no key value to bind to the item command.
   ''' </summary>
   Private Sub SetParametersGeneralledgerGeneralledger(ByVal m_Command As ReadWriteCommand)
   End Sub

   ''' <summary>
   ''' Advances the reader one record. When Read returns False, HasMoreRows becomes False and
   ''' ScanLoadGeneralledger leaves RcdFound39 at 0, which ends the load loop.
   ''' </summary>
   Private Sub ScanNextGeneralledger()
      cmGeneralLedgerSelect9.HasMoreRows  = GeneralLedgerSelect9.Read()
      RcdFound39  = 0
      ScanLoadGeneralledger()
   End Sub

   ''' <summary>
   ''' Copies the current reader record into rowGeneralLedger by ordinal, so positions 0 to 19 must
   ''' match the column order of m_SelectString39; changing that select list means renumbering these
   ''' reads. With no current record, the row is left untouched and RcdFound39 is not raised.
   ''' </summary>
   Private Sub ScanLoadGeneralledger()
      Gx_mode  = StatementType.Select
      If cmGeneralLedgerSelect9.HasMoreRows Then
         RcdFound39  = 1
         rowGeneralLedger("GLGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9,0)
         rowGeneralLedger("InvoicePrinted") = dsDefault.Db.GetBoolean(GeneralLedgerSelect9,1)
         rowGeneralLedger("InvoiceStatus") = dsDefault.Db.GetInt32(GeneralLedgerSelect9,2)
         rowGeneralLedger("GLTransactionDateTime") = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect9,3)
         rowGeneralLedger("GLTransactionTypeID") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9,4)
         rowGeneralLedger("GLAmount") = dsDefault.Db.GetDecimal(GeneralLedgerSelect9,5)
         rowGeneralLedger("GLTransactionNotes") = dsDefault.Db.GetStringNE(GeneralLedgerSelect9,6)
         rowGeneralLedger("GLID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9,7)
         rowGeneralLedger("GLPaidByClientEntryTypeID") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9,8)
         rowGeneralLedger("ChequeNumber") = dsDefault.Db.GetString(GeneralLedgerSelect9,9)
         rowGeneralLedger("GLFullPartialPayment") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9,10)
         rowGeneralLedger("GLAutoGeneratedPaymentGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9,11)
         rowGeneralLedger("GLAutoGeneratePayment") = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect9,12)
         rowGeneralLedger("GLAutoGeneratePaymentAmount") = dsDefault.Db.GetDecimal(GeneralLedgerSelect9,13)
         rowGeneralLedger("GLLinkToInvoice") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9,14)
         rowGeneralLedger("GLTransactionNotes_Private") = dsDefault.Db.GetString(GeneralLedgerSelect9,15)
         rowGeneralLedger("ClientGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9,16)
         rowGeneralLedger("GLEntryCreatedBy") = dsDefault.Db.GetInt32(GeneralLedgerSelect9,17)
         rowGeneralLedger("GLPractitionerID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9,18)
         rowGeneralLedger("GLLocationID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9,19)
      End If
   End Sub

   ''' <summary>
   ''' Closes the ledger reader; LoadDataGeneralledger calls this once after its loop, whether or
   ''' not any rows were read.
   ''' </summary>
   Private Sub ScanEndGeneralledger()
      GeneralLedgerSelect9.Close()
   End Sub

   ''' <summary>
   ''' Raises the GeneralLedger updating event with the current row and Gx_mode, which a scan leaves
   ''' as Select.
   ''' </summary>
   Private Sub AfterConfirmGeneralledger()
      OnGeneralLedgerUpdating(New GeneralLedgerEventArgs(rowGeneralLedger, Gx_mode))
   End Sub

   ''' <summary>
   ''' NewGeneralLedgerRow gives a detached row that joins the table only when added, so a fresh row
   ''' is made after each loaded one to receive the next record.
   ''' </summary>
   Private Sub CreateNewRowGeneralledger()
      rowGeneralLedger = InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
   End Sub

   ''' <summary>
   ''' Starts from a blank ledger row and runs the unfiltered scan, with load mode on for both
   ''' tables. The EnforceConstraints value read beforehand is written back afterwards, so the set
   ''' ends in the same constraint state it started in.
   ''' </summary>
   Private Sub LoadChildGeneralledger(startRow As Int32, maxRows As Int32)
      CreateNewRowGeneralledger()
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanStartGeneralledger(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
   End Sub

   ''' <summary>
   ''' Loads up to maxRows ledger rows from the open reader, stopping when RcdFound39 drops to 0 or
   ''' loadedRows reaches maxRows. With maxRows -1 the count never matches, so every record is read;
   ''' with maxRows 10 over 25 records, the loop stops after 10.
   ''' </summary>
   Private Sub LoadDataGeneralledger(maxRows As Int32)
      Dim loadedRows As System.Int32  = 0
      If RcdFound39   <> 0 Then
         ' Copies the current record into rowGeneralLedger again before the loop starts. The
         ' reader has not moved since the scan's own load, so the row receives the same values.
         ScanLoadGeneralledger()
         Do While RcdFound39   <> 0 AndAlso loadedRows   <> maxRows
            loadedRows   = loadedRows + 1
            LoadRowGeneralledger()
            CreateNewRowGeneralledger()
            ScanNextGeneralledger()
         Loop
      End If
      ' A count-limited stop leaves RcdFound39 at 1, and an end-of-data stop leaves it at 0. This
      ' line sets it to 1 whenever any row was loaded, which is the value the scans test before
      ' fetching items.
      If loadedRows  > 0 Then
         RcdFound39  = 1
      End If
      ScanEndGeneralledger()
      ' After the loop, rowGeneralLedger holds a detached blank row, so it is pointed back at the
      ' last row in the table when the table has any rows.
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   ''' <summary>
   ''' Loads by GLGUID with both tables in load mode, restores EnforceConstraints, then leaves
   ''' rowGeneralLedger on the last ledger row. The LoadBy methods below follow the same steps, each
   ''' with its own scan.
   ''' </summary>
   Private Sub LoadByGLGUID(startRow As Int32, maxRows As Int32)
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanByGLGUID(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   ''' <summary>
   ''' The filter comes from rowGeneralLedger's GLLocationID, so that value must be set before this
   ''' call.
   ''' </summary>
   Private Sub LoadByGLLocationID(startRow As Int32, maxRows As Int32)
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanByGLLocationID(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   ''' <summary>
   ''' The filter comes from rowGeneralLedger's GLEntryCreatedBy, so that value must be set before
   ''' this call.
   ''' </summary>
   Private Sub LoadByGLEntryCreatedBy(startRow As Int32, maxRows As Int32)
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanByGLEntryCreatedBy(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   Private Sub LoadByGLPractitionerID(startRow As Int32, maxRows As Int32)
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanByGLPractitionerID(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   Private Sub LoadByClientGUID(startRow As Int32, maxRows As Int32)
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanByClientGUID(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   Private Sub LoadByGLAutoGeneratedPaymentGUID(startRow As Int32, maxRows As Int32)
      Dim savedEnforceConstraints As Boolean = InvoiceDetailsSet.EnforceConstraints
      InvoiceDetailsSet.InvoicesItems.BeginLoadData()
      InvoiceDetailsSet.GeneralLedger.BeginLoadData()
      ScanByGLAutoGeneratedPaymentGUID(startRow, maxRows)
      InvoiceDetailsSet.InvoicesItems.EndLoadData()
      InvoiceDetailsSet.GeneralLedger.EndLoadData()
      InvoiceDetailsSet.EnforceConstraints = savedEnforceConstraints
      If InvoiceDetailsSet.GeneralLedger.Count  > 0 Then
         rowGeneralLedger = InvoiceDetailsSet.GeneralLedger(InvoiceDetailsSet.GeneralLedger.Count - 1)
      End If
   End Sub

   ''' <summary>
   ''' Makes a detached InvoicesItems row for the next item record to be copied into.
   ''' </summary>
   Private Sub CreateNewRowInvoicesitems()
      rowInvoicesItems = InvoiceDetailsSet.InvoicesItems.NewInvoicesItemsRow()
   End Sub

   Private Sub LoadChildInvoicesitems()
      CreateNewRowInvoicesitems()
      ScanStartInvoicesitems()
   End Sub

   ''' <summary>
   ''' Loops while RcdFound43 is non-zero. Each pass adds the current item row, makes a fresh one
   ''' and advances the reader; the item reader is closed once at the end.
   ''' </summary>
   Private Sub LoadDataInvoicesitems()
      Do While RcdFound43   <> 0
         LoadRowInvoicesitems()
         CreateNewRowInvoicesitems()
         ScanNextInvoicesitems()
      Loop

      ScanEndInvoicesitems()
   End Sub

   ''' <summary>
   ''' Runs the same loop as LoadDataInvoicesitems; this is the one the ledger scans call after
   ''' binding the item filter.
   ''' </summary>
   Private Sub SubLoadDataInvoicesitems()
      Do While RcdFound43   <> 0
         LoadRowInvoicesitems()
         CreateNewRowInvoicesitems()
         ScanNextInvoicesitems()
      Loop
      ScanEndInvoicesitems()
   End Sub

   ''' <summary>
   ''' Adds the current rowGeneralLedger to the GeneralLedger table. A new row must be created
   ''' before the next record is loaded, because ScanLoadGeneralledger writes into whatever row
   ''' rowGeneralLedger holds.
   ''' </summary>
   Private Sub AddRowGeneralledger()
      InvoiceDetailsSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
   End Sub

   ''' <summary>
   ''' Sums (sell price minus discount) times quantity over the InvoicesItems with the given GLGUID.
   ''' For price 50, discount 5 and quantity 3, 150 minus 15 adds 135. The total starts at 0, so no
   ''' items gives 0. The result goes into the row rowGeneralLedger currently holds, so that must be
   ''' the ledger row for GLGUID.
   ''' </summary>
   Private Sub GetItemSellPriceLessDiscountTotal(GLGUID As System.Guid)
      Dim cmDBGETTOTAL As ReadWriteCommand
      Dim GETTOTALSelect As IDataReader
      rowGeneralLedger.ItemSellPriceLessDiscountTotal  = 0
      cmDBGETTOTAL  = connDefault.GetCommand("SELECT [InvoiceItemGUID], [ItemDiscount], [ItemQuantity], [InvoiceItemSellPrice] FROM [InvoicesItems] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID " + "", False)
      If cmDBGETTOTAL.IDbCommand.Parameters.Count  = 0 Then
         cmDBGETTOTAL.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
      End If
      cmDBGETTOTAL.SetParameterGuid(0, GLGUID)
      GETTOTALSelect  = cmDBGETTOTAL.FetchData()
      ' The loop reads columns before any Read call, so it relies on FetchData leaving the reader
      ' on its first row with HasMoreRows set.
      Do While cmDBGETTOTAL.HasMoreRows
         ' Ordinals follow this query's column list: 1 is discount, 2 is quantity and 3 is sell
         ' price. Discount is treated as a per-unit amount and multiplied by quantity.
         m_InvoiceItemSellPriceTotal  = GETTOTALSelect.GetDecimal(3) * GETTOTALSelect.GetInt32(2)
         m_ItemDiscountTotal  = GETTOTALSelect.GetDecimal(1) * GETTOTALSelect.GetInt32(2)
         m_ItemSellPriceLessDiscount  = m_InvoiceItemSellPriceTotal - m_ItemDiscountTotal
         rowGeneralLedger.ItemSellPriceLessDiscountTotal  = rowGeneralLedger.ItemSellPriceLessDiscountTotal + m_ItemSellPriceLessDiscount
         cmDBGETTOTAL.HasMoreRows  = GETTOTALSelect.Read()
      Loop
      GETTOTALSelect.Close()
   End Sub

   ''' <summary>
   ''' Accumulates two totals for the GLGUID's items: GST as GST amount times quantity, and grand
   ''' total as (price minus discount plus GST) times quantity. Price 50, discount 5, GST 4.5 and
   ''' quantity 3 give GST 13.5 and grand total 148.5. Both totals start at 0.
   ''' </summary>
   Private Sub GetInvoiceGSTTotal(GLGUID As System.Guid)
      Dim cmDBGETTOTAL As ReadWriteCommand
      Dim GETTOTALSelect As IDataReader
      rowGeneralLedger.InvoiceGSTTotal  = 0
      rowGeneralLedger.InvoiceGrandTotal  = 0
      cmDBGETTOTAL  = connDefault.GetCommand("SELECT [InvoiceItemGUID], [ItemDiscount], [InvoiceItemSellPrice], [ItemQuantity], [ItemGSTAmount] FROM [InvoicesItems] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID " + "", False)
      If cmDBGETTOTAL.IDbCommand.Parameters.Count  = 0 Then
         cmDBGETTOTAL.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
      End If
      cmDBGETTOTAL.SetParameterGuid(0, GLGUID)
      GETTOTALSelect  = cmDBGETTOTAL.FetchData()
      Do While cmDBGETTOTAL.HasMoreRows
         ' The column order differs from the other total queries: here 2 is price, 3 is quantity
         ' and 4 is GST amount.
         m_ItemGSTAmountTotal  = GETTOTALSelect.GetDecimal(4) * GETTOTALSelect.GetInt32(3)
         m_ItemNettPrice  = GETTOTALSelect.GetDecimal(2) - GETTOTALSelect.GetDecimal(1) + GETTOTALSelect.GetDecimal(4)
         m_ItemTotal  = m_ItemNettPrice * GETTOTALSelect.GetInt32(3)
         rowGeneralLedger.InvoiceGSTTotal  = rowGeneralLedger.InvoiceGSTTotal + m_ItemGSTAmountTotal
         rowGeneralLedger.InvoiceGrandTotal  = rowGeneralLedger.InvoiceGrandTotal + m_ItemTotal
         cmDBGETTOTAL.HasMoreRows  = GETTOTALSelect.Read()
      Loop
      GETTOTALSelect.Close()
   End Sub

   ''' <summary>
   ''' Sums price times quantity into InvoiceSellPriceTotal and discount times quantity into
   ''' InvoiceDiscountTotal; price 50, discount 5 and quantity 3 add 150 and 15. The m_ fields are
   ''' class-level scratch values shared with the other total methods and hold the last item's
   ''' figures afterwards.
   ''' </summary>
   Private Sub GetInvoiceSellPriceTotal(GLGUID As System.Guid)
      Dim cmDBGETTOTAL As ReadWriteCommand
      Dim GETTOTALSelect As IDataReader
      rowGeneralLedger.InvoiceSellPriceTotal  = 0
      rowGeneralLedger.InvoiceDiscountTotal  = 0
      cmDBGETTOTAL  = connDefault.GetCommand("SELECT [InvoiceItemGUID], [ItemDiscount], [ItemQuantity], [InvoiceItemSellPrice] FROM [InvoicesItems] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID " + "", False)
      If cmDBGETTOTAL.IDbCommand.Parameters.Count  = 0 Then
         cmDBGETTOTAL.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
      End If
      cmDBGETTOTAL.SetParameterGuid(0, GLGUID)
      GETTOTALSelect  = cmDBGETTOTAL.FetchData()
      Do While cmDBGETTOTAL.HasMoreRows
         m_InvoiceItemSellPriceTotal  = GETTOTALSelect.GetDecimal(3) * GETTOTALSelect.GetInt32(2)
         m_ItemDiscountTotal  = GETTOTALSelect.GetDecimal(1) * GETTOTALSelect.GetInt32(2)
         rowGeneralLedger.InvoiceSellPriceTotal  = rowGeneralLedger.InvoiceSellPriceTotal + m_InvoiceItemSellPriceTotal
         rowGeneralLedger.InvoiceDiscountTotal  = rowGeneralLedger.InvoiceDiscountTotal + m_ItemDiscountTotal
         cmDBGETTOTAL.HasMoreRows  = GETTOTALSelect.Read()
      Loop
      GETTOTALSelect.Close()
   End Sub

   ''' <summary>
   ''' Raises InvoicesItemsUpdated with this adapter as sender and the supplied arguments.
   ''' </summary>
   Private Sub OnInvoicesItemsUpdated(ByVal e As InvoicesItemsEventArgs)
      RaiseEvent InvoicesItemsUpdated(Me, e)
   End Sub

End Class
End Namespace
