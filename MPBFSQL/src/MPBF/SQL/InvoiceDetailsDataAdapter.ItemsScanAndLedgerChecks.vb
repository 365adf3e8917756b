' Builds and runs the invoice-item query for a page of general ledger entries, copies each fetched
' row into a typed InvoicesItems row, and checks a GeneralLedger row before it is saved. Items are
' read in a fixed sequence: SubLvlScanStartInvoicesitems builds the command,
' SubLvlFetchInvoicesitems opens the reader and loads the first row, ScanNextInvoicesitems or
' SkipNextInvoicesitems advance it, and ScanEndInvoicesitems closes it. RcdFound43 reports whether
' the latest read produced a row. For ledger rows, ReadRowGeneralledger records the mode and the
' original field values, the load and check methods record the current invoice totals as the
' previous ones, and CheckIntegrityErrorsGeneralledger confirms that referenced client, user and
' location rows exist.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports Deklarit.Utils
Imports Deklarit.Data


Imports Deklarit.Caching
Imports Deklarit.Security

Namespace MPBF.SQL
Partial Public Class InvoiceDetailsDataAdapter
    Implements IInvoiceDetailsDataAdapter1, System.Data.IDataAdapter, IInvoiceDetailsDataAdapter

#Region "InvoicesItems Level"

    ' Sub Level Select
    Private Sub SubLvlScanStartInvoicesitems(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""

        ' Paging counts GeneralLedger rows, not item rows: each selected ledger entry brings in
        ' all of its items. A negative maxRows turns paging off and joins the whole ledger table.
        ' sCondition is inserted into the SQL text unchanged, so it has to be empty or a complete
        ' WHERE clause.
        If maxRows >= 0 Then
            ' With startRow 0, TOP maxRows is enough. For example, maxRows 10 gives the first ten
            ' GLGUIDs in GLGUID order. A maxRows of 0 gives TOP 0, so no items are returned.
            If startRow = 0 Then
                m_WhereString = sCondition
                m_SubSelTopString43 = "(SELECT TOP " & maxRows.ToString & " TM1.[GLGUID]  FROM [GeneralLedger]  TM1 " & Me.m_WhereString & " ORDER BY TM1.[GLGUID] )"
                scmdbuf = "SELECT T1.[GLGUID], T1.[InvoiceItemGUID], T1.[InvoiceItemSellPrice], T1.[ItemDiscount], T1.[ItemGSTAmount], T1.[ItemQuantity], T1.[InvoiceItemCode], T1.[InvoiceItemDescription], T3.[ConsultationTypeColour], T1.[ItemGUID], T3.[AccountGUID], T1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID , T1.[InvoiceItemReferencedClientGUID] AS InvoiceItemReferencedClientGUID FROM (([InvoicesItems] T1 WITH (NOLOCK) INNER JOIN  " & Me.m_SubSelTopString43 & "  TMX ON TMX.[GLGUID] = T1.[GLGUID]) INNER JOIN [Items] T3 WITH (NOLOCK) ON T3.[ItemGUID] = T1.[ItemGUID]) ORDER BY T1.[InvoiceItemGUID]"
            Else
                ' With an offset, rows are numbered by GLGUID and a range is kept. For example,
                ' startRow 20 and maxRows 10 give BETWEEN 21 AND 30. In both paged forms the
                ' condition sits inside the subquery on GeneralLedger, so it can only refer to the
                ' alias TM1.
                m_WhereString = sCondition
                m_SubSelTopString43 = "( SELECT * FROM ( SELECT TM1.[GLGUID], ROW_NUMBER() OVER " & " ( " & " ORDER BY TM1.[GLGUID] " & " ) AS DK_PAGENUM  " & " FROM [GeneralLedger]  TM1  " & Me.m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                scmdbuf = "SELECT T1.[GLGUID], T1.[InvoiceItemGUID], T1.[InvoiceItemSellPrice], T1.[ItemDiscount], T1.[ItemGSTAmount], T1.[ItemQuantity], T1.[InvoiceItemCode], T1.[InvoiceItemDescription], T3.[ConsultationTypeColour], T1.[ItemGUID], T3.[AccountGUID], T1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID , T1.[InvoiceItemReferencedClientGUID] AS InvoiceItemReferencedClientGUID FROM (([InvoicesItems] T1 WITH (NOLOCK) INNER JOIN  " & Me.m_SubSelTopString43 & "  TMX ON TMX.[GLGUID] = T1.[GLGUID]) INNER JOIN [Items] T3 WITH (NOLOCK) ON T3.[ItemGUID] = T1.[ItemGUID]) ORDER BY T1.[InvoiceItemGUID]"
            End If
        Else
            ' In the unpaged form the condition follows all the joins, so it can refer to T1, T3
            ' or TM1.
            m_WhereString = sCondition
            m_SubSelTopString43 = "[GeneralLedger]"
            scmdbuf = "SELECT T1.[GLGUID], T1.[InvoiceItemGUID], T1.[InvoiceItemSellPrice], T1.[ItemDiscount], T1.[ItemGSTAmount], T1.[ItemQuantity], T1.[InvoiceItemCode], T1.[InvoiceItemDescription], T3.[ConsultationTypeColour], T1.[ItemGUID], T3.[AccountGUID], T1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID, T1.[InvoiceItemReferencedClientGUID] AS InvoiceItemReferencedClientGUID  FROM (([InvoicesItems] T1 WITH (NOLOCK) INNER JOIN  " & Me.m_SubSelTopString43 & "  TM1 WITH (NOLOCK) ON TM1.[GLGUID] = T1.[GLGUID]) INNER JOIN [Items] T3 WITH (NOLOCK) ON T3.[ItemGUID] = T1.[ItemGUID])" & Me.m_WhereString & " ORDER BY T1.[InvoiceItemGUID] "
        End If

        ' The command is stored in a field so that the fetch, next and skip methods can use it and
        ' its HasMoreRows flag.
        Me.cmInvoicesItemsSelect2 = connDefault.GetCommand(scmdbuf, False)
    End Sub

    ' Sub Level Fetch
    Private Sub SubLvlFetchInvoicesitems()
        ' A fresh target row is created before fetching. The later next calls reuse this same row
        ' object rather than creating another.
        CreateNewRowInvoicesitems()
        Me.InvoicesItemsSelect2 = cmInvoicesItemsSelect2.FetchData()
        ' RcdFound43 is reset to 0 so that it only becomes 1 when ScanLoadInvoicesitems actually
        ' finds a row.
        Me.RcdFound43 = 0
        Me.ScanLoadInvoicesitems()
    End Sub

    ' Sub Level NextRS
    Private Sub ScanNextInvoicesitems()
        ' The result of Read is stored in the command's HasMoreRows flag, because
        ' ScanLoadInvoicesitems decides whether to copy anything by that flag rather than by the
        ' reader.
        cmInvoicesItemsSelect2.HasMoreRows = Me.InvoicesItemsSelect2.Read()
        Me.RcdFound43 = 0
        Me.ScanLoadInvoicesitems()
    End Sub

    ' Sub Level Skip NextRS
    Private Sub SkipNextInvoicesitems()
        ' Advances the reader like ScanNextInvoicesitems but copies no columns, so
        ' rowInvoicesItems keeps its earlier values and only RcdFound43 shows whether a row
        ' exists.
        cmInvoicesItemsSelect2.HasMoreRows = Me.InvoicesItemsSelect2.Read()
        Me.RcdFound43 = 0
        If cmInvoicesItemsSelect2.HasMoreRows Then
            Me.RcdFound43 = 1
        End If
    End Sub

    ' Sub Level Load Recordset values into the SubLevel Dataset
    Private Sub ScanLoadInvoicesitems()
        ' Every loaded row is marked with the Select mode, even when no row is found.
        Me.Gx_mode = StatementType.Select
        ' When the reader is exhausted, nothing is copied and RcdFound43 stays 0.
        If cmInvoicesItemsSelect2.HasMoreRows Then
            Me.RcdFound43 = 1
            ' The ordinals 0 to 12 follow the column order of the three SELECT strings built in
            ' SubLvlScanStartInvoicesitems. Adding or reordering a column there means renumbering
            ' these reads.
            rowInvoicesItems("GLGUID") = dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 0)
            rowInvoicesItems("InvoiceItemGUID") = dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 1)
            rowInvoicesItems("InvoiceItemSellPrice") = dsDefault.Db.GetDecimal(Me.InvoicesItemsSelect2, 2)
            rowInvoicesItems("ItemDiscount") = dsDefault.Db.GetDecimal(Me.InvoicesItemsSelect2, 3)
            rowInvoicesItems("ItemGSTAmount") = dsDefault.Db.GetDecimal(Me.InvoicesItemsSelect2, 4)
            rowInvoicesItems("ItemQuantity") = dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 5)
            rowInvoicesItems("InvoiceItemCode") = dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 6)
            rowInvoicesItems("InvoiceItemDescription") = dsDefault.Db.GetString(Me.InvoicesItemsSelect2, 7)
            rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(Me.InvoicesItemsSelect2, 8)
            rowInvoicesItems("ItemGUID") = dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 9)
            rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 10)
            rowInvoicesItems("InvoiceItemAppointmentGUID") = dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 11)
            rowInvoicesItems("InvoiceItemReferencedClientGUID") = dsDefault.Db.GetGuidNE(Me.InvoicesItemsSelect2, 12)
        End If
    End Sub

    ' Sub Level End ScanNextRS
    Private Sub ScanEndInvoicesitems()
        ' Closes the reader that SubLvlFetchInvoicesitems opened. A scan must end here once the
        ' next or skip calls are finished.
        Me.InvoicesItemsSelect2.Close()
    End Sub

    ' Sub Level Confirm 
    Private Sub AfterConfirmInvoicesitems()
        'Record Level Rules
        OnInvoicesItemsUpdating(New InvoicesItemsEventArgs(rowInvoicesItems, Gx_mode))
    End Sub

    ' Adds the current InvoicesItems row to the data set
    Private Sub AddRowInvoicesitems()
        ' Adds whichever row object rowInvoicesItems currently refers to.
        InvoiceDetailsSet.InvoicesItems.AddInvoicesItemsRow(rowInvoicesItems)
    End Sub
#End Region

#Region "Generalledger Level"
    'Runs the load actions and adds the current GeneralLedger row to the data set
    Private Sub LoadRowGeneralledger()
        'call custom code
        OnLoadActionsGeneralledger()
        'end of call
        AddRowGeneralledger()
    End Sub

    'Record Operations/Validations for the GeneralLedger Table 
    Private Sub ReadRowGeneralledger()

        ' The mode is derived from the DataRow state, so added, modified and deleted rows set
        ' Gx_mode differently for the rest of the processing.
        Me.Gx_mode = Deklarit.Utils.Mode.FromRowState(rowGeneralLedger.RowState)

        'Removes the milliseconds from the transaction date/time
        If Not rowGeneralLedger.RowState = DataRowState.Deleted Then
            ' Deleted rows are skipped here because ADO.NET does not allow reading the current
            ' version of a deleted row.
            rowGeneralLedger("GLTransactionDateTime") = DateTimeUtil.ResetMillisecondsObject(rowGeneralLedger("GLTransactionDateTime"))
        End If

        'The variables below keep the original values of the row

        If Not rowGeneralLedger.RowState = DataRowState.Added Then
            ' A DBNull original total becomes 0. For example, an empty original InvoiceGrandTotal
            ' gives a previous total of 0. These previous totals are only set for rows that are
            ' not newly added, and the added-row branch leaves them unchanged.
            m__ItemSellPriceLessDiscountTotalPrevious = CType(IIf((rowGeneralLedger("ItemSellPriceLessDiscountTotal", DataRowVersion.Original) Is DBNull.Value), 0, rowGeneralLedger("ItemSellPriceLessDiscountTotal", DataRowVersion.Original)), Decimal)
            m__InvoiceGrandTotalPrevious = CType(IIf((rowGeneralLedger("InvoiceGrandTotal", DataRowVersion.Original) Is DBNull.Value), 0, rowGeneralLedger("InvoiceGrandTotal", DataRowVersion.Original)), Decimal)
            m__InvoiceGSTTotalPrevious = CType(IIf((rowGeneralLedger("InvoiceGSTTotal", DataRowVersion.Original) Is DBNull.Value), 0, rowGeneralLedger("InvoiceGSTTotal", DataRowVersion.Original)), Decimal)
            m__InvoiceDiscountTotalPrevious = CType(IIf((rowGeneralLedger("InvoiceDiscountTotal", DataRowVersion.Original) Is DBNull.Value), 0, rowGeneralLedger("InvoiceDiscountTotal", DataRowVersion.Original)), Decimal)
            m__InvoiceSellPriceTotalPrevious = CType(IIf((rowGeneralLedger("InvoiceSellPriceTotal", DataRowVersion.Original) Is DBNull.Value), 0, rowGeneralLedger("InvoiceSellPriceTotal", DataRowVersion.Original)), Decimal)

            ' The Original row version exists only for rows that were not newly added, which is
            ' why added rows take their current values in the Else branch instead.
            m__InvoicePrintedOriginal = rowGeneralLedger("InvoicePrinted", DataRowVersion.Original)
            m__InvoiceStatusOriginal = rowGeneralLedger("InvoiceStatus", DataRowVersion.Original)
            m__GLTransactionDateTimeOriginal = rowGeneralLedger("GLTransactionDateTime", DataRowVersion.Original)
            m__GLTransactionTypeIDOriginal = rowGeneralLedger("GLTransactionTypeID", DataRowVersion.Original)
            m__GLAmountOriginal = rowGeneralLedger("GLAmount", DataRowVersion.Original)
            m__GLTransactionNotesOriginal = rowGeneralLedger("GLTransactionNotes", DataRowVersion.Original)
            m__GLIDOriginal = rowGeneralLedger("GLID", DataRowVersion.Original)
            m__GLPaidByClientEntryTypeIDOriginal = rowGeneralLedger("GLPaidByClientEntryTypeID", DataRowVersion.Original)
            m__ChequeNumberOriginal = rowGeneralLedger("ChequeNumber", DataRowVersion.Original)
            m__GLFullPartialPaymentOriginal = rowGeneralLedger("GLFullPartialPayment", DataRowVersion.Original)
            m__GLAutoGeneratedPaymentGUIDOriginal = rowGeneralLedger("GLAutoGeneratedPaymentGUID", DataRowVersion.Original)
            m__GLAutoGeneratePaymentOriginal = rowGeneralLedger("GLAutoGeneratePayment", DataRowVersion.Original)
            m__GLAutoGeneratePaymentAmountOriginal = rowGeneralLedger("GLAutoGeneratePaymentAmount", DataRowVersion.Original)
            m__GLLinkToInvoiceOriginal = rowGeneralLedger("GLLinkToInvoice", DataRowVersion.Original)
            m__GLTransactionNotes_PrivateOriginal = rowGeneralLedger("GLTransactionNotes_Private", DataRowVersion.Original)
            m__ClientGUIDOriginal = rowGeneralLedger("ClientGUID", DataRowVersion.Original)
            m__GLEntryCreatedByOriginal = rowGeneralLedger("GLEntryCreatedBy", DataRowVersion.Original)
            m__GLPractitionerIDOriginal = rowGeneralLedger("GLPractitionerID", DataRowVersion.Original)
            m__GLLocationIDOriginal = rowGeneralLedger("GLLocationID", DataRowVersion.Original)
        Else
            'row has been added
            'Grab the current values that were previously entered by the user                
            m__InvoicePrintedOriginal = rowGeneralLedger("InvoicePrinted")
            m__InvoiceStatusOriginal = rowGeneralLedger("InvoiceStatus")
            m__GLTransactionDateTimeOriginal = rowGeneralLedger("GLTransactionDateTime")
            m__GLTransactionTypeIDOriginal = rowGeneralLedger("GLTransactionTypeID")
            m__GLAmountOriginal = rowGeneralLedger("GLAmount")
            m__GLTransactionNotesOriginal = rowGeneralLedger("GLTransactionNotes")
            m__GLIDOriginal = rowGeneralLedger("GLID")
            m__GLPaidByClientEntryTypeIDOriginal = rowGeneralLedger("GLPaidByClientEntryTypeID")
            m__ChequeNumberOriginal = rowGeneralLedger("ChequeNumber")
            m__GLFullPartialPaymentOriginal = rowGeneralLedger("GLFullPartialPayment")
            m__GLAutoGeneratedPaymentGUIDOriginal = rowGeneralLedger("GLAutoGeneratedPaymentGUID")
            m__GLAutoGeneratePaymentOriginal = rowGeneralLedger("GLAutoGeneratePayment")
            m__GLAutoGeneratePaymentAmountOriginal = rowGeneralLedger("GLAutoGeneratePaymentAmount")
            m__GLLinkToInvoiceOriginal = rowGeneralLedger("GLLinkToInvoice")
            m__GLTransactionNotes_PrivateOriginal = rowGeneralLedger("GLTransactionNotes_Private")
            m__ClientGUIDOriginal = rowGeneralLedger("ClientGUID")
            m__GLEntryCreatedByOriginal = rowGeneralLedger("GLEntryCreatedBy")
            m__GLPractitionerIDOriginal = rowGeneralLedger("GLPractitionerID")
            m__GLLocationIDOriginal = rowGeneralLedger("GLLocationID")
        End If

        ' _Gxremove records that the row was deleted before rowGeneralLedger is replaced, because
        ' afterwards the variable no longer points to the deleted row.
        _Gxremove = (rowGeneralLedger.RowState = DataRowState.Deleted)

        ' The deleted row is replaced with the row returned by DataSetUtil.CloneOriginalDataRow,
        ' so later steps work on a separate row object instead of the deleted one.
        If _Gxremove Then
            'Deleted record processing
            rowGeneralLedger = CType(DataSetUtil.CloneOriginalDataRow(Me.rowGeneralLedger), InvoiceDetailsDataSet.GeneralLedgerRow)

        End If

    End Sub

    'Keeps the current invoice totals of the GeneralLedger row
    Private Sub LoadGeneralledger()
        ' Each Get call comes before the reads of the totals paired with it. The values copied
        ' here overwrite the previous totals that ReadRowGeneralledger took from the original row
        ' version.
        GetInvoiceSellPriceTotal(rowGeneralLedger.GLGUID)
        m__InvoiceSellPriceTotalPrevious = rowGeneralLedger.InvoiceSellPriceTotal
        m__InvoiceDiscountTotalPrevious = rowGeneralLedger.InvoiceDiscountTotal
        GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)
        m__InvoiceGSTTotalPrevious = rowGeneralLedger.InvoiceGSTTotal
        m__InvoiceGrandTotalPrevious = rowGeneralLedger.InvoiceGrandTotal
        GetItemSellPriceLessDiscountTotal(rowGeneralLedger.GLGUID)
        m__ItemSellPriceLessDiscountTotalPrevious = rowGeneralLedger.ItemSellPriceLessDiscountTotal
    End Sub

    ''' <summary>
    ''' Runs the same total capture as LoadGeneralledger. LoadRowGeneralledger calls it just before
    ''' the row is added to the data set.
    ''' </summary>
    Private Sub OnLoadActionsGeneralledger()
        'Keep the invoice total figures of this particular invoice
        GetInvoiceSellPriceTotal(rowGeneralLedger.GLGUID)
        m__InvoiceSellPriceTotalPrevious = rowGeneralLedger.InvoiceSellPriceTotal
        m__InvoiceDiscountTotalPrevious = rowGeneralLedger.InvoiceDiscountTotal
        GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)
        m__InvoiceGSTTotalPrevious = rowGeneralLedger.InvoiceGSTTotal
        m__InvoiceGrandTotalPrevious = rowGeneralLedger.InvoiceGrandTotal
        GetItemSellPriceLessDiscountTotal(rowGeneralLedger.GLGUID)
        m__ItemSellPriceLessDiscountTotalPrevious = rowGeneralLedger.ItemSellPriceLessDiscountTotal
    End Sub

    ''' <summary>
    ''' The totals are captured before the GUID checks, so they are recorded even when one of the
    ''' checks below throws.
    ''' </summary>
    Private Sub CheckExtendedTableGeneralledger()

        'Keep the previous invoice totals 
        GetInvoiceSellPriceTotal(rowGeneralLedger.GLGUID)
        m__InvoiceSellPriceTotalPrevious = rowGeneralLedger.InvoiceSellPriceTotal
        m__InvoiceDiscountTotalPrevious = rowGeneralLedger.InvoiceDiscountTotal
        GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)
        m__InvoiceGSTTotalPrevious = rowGeneralLedger.InvoiceGSTTotal
        m__InvoiceGrandTotalPrevious = rowGeneralLedger.InvoiceGrandTotal
        GetItemSellPriceLessDiscountTotal(rowGeneralLedger.GLGUID)
        m__ItemSellPriceLessDiscountTotalPrevious = rowGeneralLedger.ItemSellPriceLessDiscountTotal

        ' An empty GUID counts as missing. The message is built from the "notnullempty" resource
        ' with the field label inserted.
        If System.Guid.Empty.Equals(rowGeneralLedger.GLGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
        End If

        If System.Guid.Empty.Equals(rowGeneralLedger.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If

    End Sub
    ''' <summary>
    ''' The client reference is always checked, while each of the three integer references is
    ''' checked only when it is not null. For these integer references, a value of zero passes even
    ''' when no matching row exists. For example, GLLocationID 0 with no Locations row 0 raises
    ''' nothing, but GLLocationID 7 with no such row raises LocationsForeignKeyNotFoundException.
    ''' </summary>
    Private Sub CheckIntegrityErrorsGeneralledger()
        Dim IntegrityReader As System.Data.IDataReader
        Dim cmIntegrity As ReadWriteCommand
        cmIntegrity = Me.connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)
        ' The parameter is added only when the command has none, so a command that already carries
        ' it does not get a second one. The same guard appears before each lookup below.
        If cmIntegrity.IDbCommand.Parameters.Count = 0 Then cmIntegrity.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        cmIntegrity.SetParameterGuid(0, rowGeneralLedger("ClientGUID"))
        IntegrityReader = cmIntegrity.FetchData
        ' The reader is closed before the exception is thrown, so no open reader is left on the
        ' connection. Each lookup below follows the same pattern.
        If Not cmIntegrity.HasMoreRows Then
            IntegrityReader.Close()
            Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
        End If
        IntegrityReader.Close()
        ' GLEntryCreatedBy and GLPractitionerID are both looked up in Users, so a missing match
        ' for either raises the same UsersForeignKeyNotFoundException.
        If Not rowGeneralLedger.IsGLEntryCreatedByNull Then
            Dim cmIntegrity3 As ReadWriteCommand
            cmIntegrity3 = Me.connDefault.GetCommand("SELECT [UserID] AS GLEntryCreatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @GLEntryCreatedBy ", False)
            If cmIntegrity3.IDbCommand.Parameters.Count = 0 Then cmIntegrity3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLEntryCreatedBy", DbType.Int32))
            cmIntegrity3.SetParameter(0, rowGeneralLedger("GLEntryCreatedBy"))
            Dim IntegrityReader3 As System.Data.IDataReader
            IntegrityReader3 = cmIntegrity3.FetchData
            If Not cmIntegrity3.HasMoreRows AndAlso Not (0 = rowGeneralLedger.GLEntryCreatedBy) Then
                IntegrityReader3.Close()
                Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
            End If
            IntegrityReader3.Close()
        End If
        ' The Locations lookup works like the user lookups. Its message names the "Location"
        ' resource entry.
        If Not rowGeneralLedger.IsGLLocationIDNull Then
            Dim cmIntegrity1 As ReadWriteCommand
            cmIntegrity1 = Me.connDefault.GetCommand("SELECT [LocationID] AS GLLocationID FROM [Locations] WITH (NOLOCK) WHERE [LocationID] = @GLLocationID ", False)
            If cmIntegrity1.IDbCommand.Parameters.Count = 0 Then cmIntegrity1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", DbType.Int32))
            cmIntegrity1.SetParameter(0, rowGeneralLedger("GLLocationID"))
            Dim IntegrityReader1 As System.Data.IDataReader
            IntegrityReader1 = cmIntegrity1.FetchData
            If Not cmIntegrity1.HasMoreRows AndAlso Not (0 = rowGeneralLedger.GLLocationID) Then
                IntegrityReader1.Close()
                Throw New LocationsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Location")))
            End If
            IntegrityReader1.Close()
        End If
        If Not rowGeneralLedger.IsGLPractitionerIDNull Then
            Dim cmIntegrity2 As ReadWriteCommand
            cmIntegrity2 = Me.connDefault.GetCommand("SELECT [UserID] AS GLPractitionerID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @GLPractitionerID ", False)
            If cmIntegrity2.IDbCommand.Parameters.Count = 0 Then cmIntegrity2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPractitionerID", DbType.Int32))
            cmIntegrity2.SetParameter(0, rowGeneralLedger("GLPractitionerID"))
            Dim IntegrityReader2 As System.Data.IDataReader
            IntegrityReader2 = cmIntegrity2.FetchData
            If Not cmIntegrity2.HasMoreRows AndAlso Not (0 = rowGeneralLedger.GLPractitionerID) Then
                IntegrityReader2.Close()
                Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
            End If
            IntegrityReader2.Close()
        End If
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
    End Sub

#End Region

End Class

End Namespace
