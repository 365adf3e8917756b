' Loads GeneralLedger rows into an InvoiceDetailsDataSet, counts them, and writes changed ledger
' rows back inside one transaction. It also holds the per-item steps for InvoicesItems rows:
' reading their original values, deriving line amounts, and rolling those amounts into the parent
' ledger totals. The fill and count methods share one pattern: InitializeMembers, then take a
' connection from dsDefault that joins daCurrentTransaction, then work on the shared fields
' InvoiceDetailsSet and rowGeneralLedger, and always call Cleanup in Finally. For the item steps,
' ReadRowInvoicesitems must run before the derive and check steps, because it sets Gx_mode and the
' m__...Previous fields they read.
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports Deklarit.Data
Imports System.Data.Common

Namespace MPBF.SQL

  Partial Public Class InvoiceDetailsDataAdapter
    Implements IInvoiceDetailsDataAdapter1
    Implements Global.System.Data.IDataAdapter
    Implements IInvoiceDetailsDataAdapter
#Region "Fill Methods"
    ''' <summary>
    '''  Loads a rows from the DB.
    ''' </summary>
    ''' <param name="dataSet">Deklarit.MPBF.InvoiceDetailsDataSet object to load data into</param>
    ''' <returns></returns>
    Public Overridable Function FillByGLLocationID(ByVal dataSet As InvoiceDetailsDataSet, ByVal gLLocationID As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillByGLLocationID
      ' rowGeneralLedger here is a new row that is never added to the table; it only carries the
      ' GLLocationID key that LoadByGLLocationID reads. Passing 0 and -1 takes the place of the
      ' startRow and maxRows that the paged variant passes. AcceptChanges marks the loaded rows
      ' Unchanged, so a later Update does not see them as changes. The method returns 0 whatever
      ' the number of rows loaded.
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.InvoiceDetailsSet = dataSet
        Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
        rowGeneralLedger.GLLocationID = gLLocationID
        LoadByGLLocationID(0, -1)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function
    Public Overridable Function FillPageByGLLocationID(ByVal dataSet As InvoiceDetailsDataSet, ByVal gLLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillPageByGLLocationID
      ' Same steps as FillByGLLocationID, except that startRow and maxRows are passed through to
      ' LoadByGLLocationID to select one page.
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.InvoiceDetailsSet = dataSet
        Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
        rowGeneralLedger.GLLocationID = gLLocationID
        LoadByGLLocationID(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function
    Public Overridable Function GetRecordCountByGLLocationID(ByVal gLLocationID As Integer) As Integer Implements IInvoiceDetailsDataAdapter.GetRecordCountByGLLocationID
      Try
        ' Cleanup runs in Finally even when the count query throws, so the shared connection
        ' fields are reset either way.
        InitializeMembers()
        Return GetInternalRecordCountByGLLocationID(gLLocationID)
      Finally
        Cleanup()
      End Try
    End Function
    Private Function GetInternalRecordCountByGLLocationID(ByVal gLLocationID As Integer) As Integer
      ' The query uses WITH (NOLOCK), so the count can include rows from uncommitted transactions.
      ' The parameter is added only when the command has none, so a command handed back again
      ' keeps a single @GLLocationID.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      cmGeneralLedgerSelect5 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLLocationID] = @GLLocationID ", False)
      If cmGeneralLedgerSelect5.IDbCommand.Parameters.Count = 0 Then
        cmGeneralLedgerSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", DbType.Int32))
      End If
      cmGeneralLedgerSelect5.SetParameter(0, gLLocationID)

      GeneralLedgerSelect5 = cmGeneralLedgerSelect5.FetchData

      ' COUNT(*) returns a value for an empty match, but a DBNull result is still mapped to 0. The
      ' value is also kept in the recordCount field.
      If GeneralLedgerSelect5.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = GeneralLedgerSelect5.GetInt32(0)
      End If
      GeneralLedgerSelect5.Close()
      Return recordCount

    End Function

    ''' <summary>
    '''  Loads all rows from the DB.
    ''' </summary>
    ''' <param name="dataSet">Deklarit.MPBF.InvoiceDetailsDataSet object to load data into</param>
    ''' <returns></returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As Global.System.Data.DataSet) As Integer Implements Global.System.Data.IDataAdapter.Fill, IInvoiceDetailsDataAdapter.Fill
      ' When the argument is an InvoiceDetailsDataSet it is filled directly. Any other DataSet
      ' gets a fresh InvoiceDetailsDataSet, which is filled and then merged into the caller's set,
      ' and 0 is returned.
      If dataSet Is Nothing Then
        Throw New ArgumentNullException("dataSet")
      End If
      Me.InvoiceDetailsSet = TryCast(dataSet, InvoiceDetailsDataSet)
      If Not Me.InvoiceDetailsSet Is Nothing Then
        Return Fill(InvoiceDetailsSet)
      Else
        Me.InvoiceDetailsSet = New InvoiceDetailsDataSet
        Fill(InvoiceDetailsSet)
        dataSet.Merge(InvoiceDetailsSet)
        Return 0
      End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As InvoiceDetailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillPage
      ' Unlike FillPageByGLLocationID, no key row is set up, and the load goes through
      ' LoadChildGeneralledger with the page bounds.
      InitializeMembers()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Me.InvoiceDetailsSet = dataSet
        LoadChildGeneralledger(startRow, maxRows)
        dataSet.AcceptChanges()
      Finally
        Cleanup()
      End Try
      Return 0
    End Function

    Public Overridable Function GetRecordCount() As Integer Implements IInvoiceDetailsDataAdapter.GetRecordCount
      Try
        InitializeMembers()
        Return GetInternalRecordCount()
      Finally
        Cleanup()
      End Try
    End Function
    Private Function GetInternalRecordCount() As Integer
      ' This is an unfiltered NOLOCK count over the whole GeneralLedger table, built the same way
      ' as the filtered count but without parameters.
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      cmGeneralLedgerSelect6 = connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) ", False)


      GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData

      If GeneralLedgerSelect6.IsDBNull(0) Then
        recordCount = 0
      Else
        recordCount = GeneralLedgerSelect6.GetInt32(0)
      End If
      GeneralLedgerSelect6.Close()
      Return recordCount

    End Function
#End Region
#Region "Fill Parameters Support"

    Public Overridable Function GetFillParameters() As Global.System.Data.IDataParameter() Implements Global.System.Data.IDataAdapter.GetFillParameters
      ' The parameter array is built once and cached in fillDataParameters, so later calls return
      ' the same array instance. It holds one GLGUID parameter of DbType.Guid, created through the
      ' System.Data.SqlClient provider factory.
      If fillDataParameters Is Nothing Then
        Dim dbProviderFactory As DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim dbParameter0 As DbParameter = dbProviderFactory.CreateParameter()
        dbParameter0.ParameterName = "GLGUID"
        dbParameter0.DbType = DbType.Guid ' You may need to set the type
        fillDataParameters = New DbParameter() {dbParameter0}
      End If
      Return fillDataParameters
    End Function

#End Region
#Region "Update Methods"
    Public Overridable Function Update(ByVal dataSet As Global.System.Data.DataSet) As Integer Implements Global.System.Data.IDataAdapter.Update, IInvoiceDetailsDataAdapter.Update
      InitializeMembers()
      ' TryCast yields Nothing for any DataSet that is not an InvoiceDetailsDataSet. That case
      ' takes the Else branch, which cleans up and throws ArgumentException.
      Me.InvoiceDetailsSet = TryCast(dataSet, InvoiceDetailsDataSet)

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      If Not Me.InvoiceDetailsSet Is Nothing Then
        Try
          ' All ledger rows are written under one transaction. On any exception it is rolled back
          ' and AcceptChanges is skipped, so the DataSet keeps its pending changes.
          connDefault.BeginTransaction()
          For Each rowGeneralLedger As InvoiceDetailsDataSet.GeneralLedgerRow In Me.InvoiceDetailsSet.GeneralLedger
            Me.rowGeneralLedger = rowGeneralLedger


            ' Unchanged rows are skipped. For a changed row, ReadRowGeneralledger runs first, and
            ' the choice of action is made after it. Added rows are always inserted. Otherwise
            ' _Gxremove selects a delete, and any other row is updated.
            If Helpers.IsRowChanged(rowGeneralLedger) Then
              Me.ReadRowGeneralledger()

              If rowGeneralLedger.RowState = DataRowState.Added Then
                Me.InsertGeneralledger()
              ElseIf _Gxremove = True Then
                Delete()
              Else
                Me.UpdateGeneralledger()
              End If
            End If
          Next
          connDefault.Commit()
          ' AcceptChanges runs only after Commit succeeds, so row states are cleared only for data
          ' that was actually stored.
          dataSet.AcceptChanges()
        Catch ex As Exception
          connDefault.Rollback()
          Throw ex
        Finally
          Cleanup()
        End Try

      Else
        Cleanup()
        Throw New ArgumentException(resourceManager.GetString("nulldset"))
      End If
      Return 0
    End Function
#Region "InvoicesItems Methods"
    Private Sub LoadRowInvoicesitems()

      ' Derived amounts are computed before the row is added, so the added row already carries
      ' them.
      OnLoadActionsInvoicesitems()

      AddRowInvoicesitems()
    End Sub

    Private Sub ReadRowInvoicesitems()


      ' Gx_mode is taken from the row state and steers the Insert, Update or Delete branches of
      ' the total calculations.
      Gx_mode = Deklarit.Utils.Mode.FromRowState(Me.rowInvoicesItems.RowState)

      If rowInvoicesItems.RowState <> DataRowState.Added Then
        ' For rows that already existed, the Original version holds the values before editing.
        ' Stored totals are captured as previous amounts, with DBNull replaced by 0 so that later
        ' subtractions do not fail on null.
        m__ItemSellPriceLessDiscountPrevious = IIf(rowInvoicesItems("ItemSellPriceLessDiscount", DataRowVersion.Original) Is System.Convert.DBNull, 0, rowInvoicesItems("ItemSellPriceLessDiscount", DataRowVersion.Original))
        m__ItemTotalPrevious = IIf(rowInvoicesItems("ItemTotal", DataRowVersion.Original) Is System.Convert.DBNull, 0, rowInvoicesItems("ItemTotal", DataRowVersion.Original))
        m__ItemGSTAmountTotalPrevious = IIf(rowInvoicesItems("ItemGSTAmountTotal", DataRowVersion.Original) Is System.Convert.DBNull, 0, rowInvoicesItems("ItemGSTAmountTotal", DataRowVersion.Original))
        m__ItemDiscountTotalPrevious = IIf(rowInvoicesItems("ItemDiscountTotal", DataRowVersion.Original) Is System.Convert.DBNull, 0, rowInvoicesItems("ItemDiscountTotal", DataRowVersion.Original))
        m__InvoiceItemSellPriceTotalPrevious = IIf(rowInvoicesItems("InvoiceItemSellPriceTotal", DataRowVersion.Original) Is System.Convert.DBNull, 0, rowInvoicesItems("InvoiceItemSellPriceTotal", DataRowVersion.Original))
        m__GLGUIDOriginal = rowInvoicesItems("GLGUID", DataRowVersion.Original)
        m__InvoiceItemSellPriceOriginal = rowInvoicesItems("InvoiceItemSellPrice", DataRowVersion.Original)
        m__ItemDiscountOriginal = rowInvoicesItems("ItemDiscount", DataRowVersion.Original)
        m__ItemGSTAmountOriginal = rowInvoicesItems("ItemGSTAmount", DataRowVersion.Original)
        m__ItemQuantityOriginal = rowInvoicesItems("ItemQuantity", DataRowVersion.Original)
        m__InvoiceItemCodeOriginal = rowInvoicesItems("InvoiceItemCode", DataRowVersion.Original)
        m__InvoiceItemDescriptionOriginal = rowInvoicesItems("InvoiceItemDescription", DataRowVersion.Original)
        m__ItemGUIDOriginal = rowInvoicesItems("ItemGUID", DataRowVersion.Original)
        m__InvoiceItemAppointmentGUIDOriginal = rowInvoicesItems("InvoiceItemAppointmentGUID", DataRowVersion.Original)
        m__InvoiceItemReferencedClientGUIDOriginal = rowInvoicesItems("InvoiceItemReferencedClientGUID", DataRowVersion.Original)

      Else

        ' An Added row has no Original version, so its current values stand in as the originals.
        m__GLGUIDOriginal = rowInvoicesItems("GLGUID")
        m__InvoiceItemSellPriceOriginal = rowInvoicesItems("InvoiceItemSellPrice")
        m__ItemDiscountOriginal = rowInvoicesItems("ItemDiscount")
        m__ItemGSTAmountOriginal = rowInvoicesItems("ItemGSTAmount")
        m__ItemQuantityOriginal = rowInvoicesItems("ItemQuantity")
        m__InvoiceItemCodeOriginal = rowInvoicesItems("InvoiceItemCode")
        m__InvoiceItemDescriptionOriginal = rowInvoicesItems("InvoiceItemDescription")
        m__ItemGUIDOriginal = rowInvoicesItems("ItemGUID")
        m__InvoiceItemAppointmentGUIDOriginal = rowInvoicesItems("InvoiceItemAppointmentGUID")
        m__InvoiceItemReferencedClientGUIDOriginal = rowInvoicesItems("InvoiceItemReferencedClientGUID")
      End If


      ' Fields of a Deleted row cannot be read through the default version. The row is therefore
      ' swapped for a clone built from its original values, so later steps can still read it.
      _Gxremove63 = (rowInvoicesItems.RowState = DataRowState.Deleted)
      If _Gxremove63 = True Then
        rowInvoicesItems = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowInvoicesItems), InvoiceDetailsDataSet.InvoicesItemsRow)
      End If
    End Sub
    Private Sub OnLoadActionsInvoicesitems()

      ' The net price is the sell price minus the discount plus GST, and the line total is net
      ' price times quantity. For example, sell 100, discount 10 and GST 9 give a net price of 99,
      ' and with quantity 2 the total is 198. For an insert, the invoice grand total becomes the
      ' previous grand total plus 198.
      rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
      If Not rowInvoicesItems.IsItemNettPriceNull Then
        rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
      End If
      ' m__ItemTotalPrevious is overwritten with the freshly computed total before the mode
      ' branches read it. The Update and Delete branches below therefore subtract this value.
      Me.m__ItemTotalPrevious = rowInvoicesItems.ItemTotal
      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.InvoiceGrandTotal = Me.m__InvoiceGrandTotalPrevious + rowInvoicesItems.ItemTotal
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.InvoiceGrandTotal = Me.m__InvoiceGrandTotalPrevious + rowInvoicesItems.ItemTotal - Me.m__ItemTotalPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.InvoiceGrandTotal = Me.m__InvoiceGrandTotalPrevious - Me.m__ItemTotalPrevious
      End If
      ' The sell total and discount total follow the same rule, unit amount times quantity. Each
      ' is copied into its matching m__...Previous field right after it is set.
      rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
      Me.m__InvoiceItemSellPriceTotalPrevious = rowInvoicesItems.InvoiceItemSellPriceTotal
      rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
      Me.m__ItemDiscountTotalPrevious = rowInvoicesItems.ItemDiscountTotal
      ' The price less discount is set only when both totals are non-null; otherwise the row keeps
      ' its existing value.
      If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull Then
        rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
      End If
      Me.m__ItemSellPriceLessDiscountPrevious = rowInvoicesItems.ItemSellPriceLessDiscount

      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.InvoiceDiscountTotal = Me.m__InvoiceDiscountTotalPrevious + rowInvoicesItems.ItemDiscountTotal
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.InvoiceDiscountTotal = Me.m__InvoiceDiscountTotalPrevious + rowInvoicesItems.ItemDiscountTotal - Me.m__ItemDiscountTotalPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.InvoiceDiscountTotal = Me.m__InvoiceDiscountTotalPrevious - Me.m__ItemDiscountTotalPrevious
      End If
      rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
      Me.m__ItemGSTAmountTotalPrevious = rowInvoicesItems.ItemGSTAmountTotal


    End Sub
    Private Sub CheckExtendedTableInvoicesitems()
      ' Looks up the referenced Item by ItemGUID and copies its ConsultationTypeColour and
      ' AccountGUID into the item row. If no row is found, the reader is closed before
      ' ItemsForeignKeyNotFoundException is thrown.
      Dim cmInvoicesItemsSelect9 As ReadWriteCommand = Me.connDefault.GetCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
      If cmInvoicesItemsSelect9.IDbCommand.Parameters.Count = 0 Then
        cmInvoicesItemsSelect9.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID", DbType.Guid))
      End If
      cmInvoicesItemsSelect9.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))

      Dim InvoicesItemsSelect9 As IDataReader = cmInvoicesItemsSelect9.FetchData
      'table is measured with one row
      If Not cmInvoicesItemsSelect9.HasMoreRows Then
        'empty Table
        InvoicesItemsSelect9.Close()
        Throw New ItemsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
      End If

      rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(InvoicesItemsSelect9, 0)
      rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect9, 1)

      InvoicesItemsSelect9.Close()

      ' The line amounts are recomputed here, and each one is rolled into its parent ledger total
      ' according to Gx_mode. Insert adds the new line value, Update adds the change (new minus
      ' previous), and Delete subtracts the previous value. For example, with a previous invoice
      ' sell total of 500, an old line sell total of 200 and a new one of 300, an update gives 500
      ' + 300 - 200 = 600.
      rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
      If Not rowInvoicesItems.IsItemNettPriceNull Then
        rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
      End If
      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.InvoiceGrandTotal = Me.m__InvoiceGrandTotalPrevious + rowInvoicesItems.ItemTotal
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.InvoiceGrandTotal = Me.m__InvoiceGrandTotalPrevious + rowInvoicesItems.ItemTotal - Me.m__ItemTotalPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.InvoiceGrandTotal = Me.m__InvoiceGrandTotalPrevious - Me.m__ItemTotalPrevious
      End If
      rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.InvoiceSellPriceTotal = Me.m__InvoiceSellPriceTotalPrevious + rowInvoicesItems.InvoiceItemSellPriceTotal
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.InvoiceSellPriceTotal = Me.m__InvoiceSellPriceTotalPrevious + rowInvoicesItems.InvoiceItemSellPriceTotal - Me.m__InvoiceItemSellPriceTotalPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.InvoiceSellPriceTotal = Me.m__InvoiceSellPriceTotalPrevious - Me.m__InvoiceItemSellPriceTotalPrevious
      End If
      rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
      If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull Then
        rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
      End If

      ' This block and the discount and GST blocks below use the same Insert, Update and Delete
      ' delta rule, each with its own pair of previous fields.
      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.ItemSellPriceLessDiscountTotal = Me.m__ItemSellPriceLessDiscountTotalPrevious + rowInvoicesItems.ItemSellPriceLessDiscount
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.ItemSellPriceLessDiscountTotal = Me.m__ItemSellPriceLessDiscountTotalPrevious + rowInvoicesItems.ItemSellPriceLessDiscount - Me.m__ItemSellPriceLessDiscountPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.ItemSellPriceLessDiscountTotal = Me.m__ItemSellPriceLessDiscountTotalPrevious - Me.m__ItemSellPriceLessDiscountPrevious
      End If

      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.InvoiceDiscountTotal = Me.m__InvoiceDiscountTotalPrevious + rowInvoicesItems.ItemDiscountTotal
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.InvoiceDiscountTotal = Me.m__InvoiceDiscountTotalPrevious + rowInvoicesItems.ItemDiscountTotal - Me.m__ItemDiscountTotalPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.InvoiceDiscountTotal = Me.m__InvoiceDiscountTotalPrevious - Me.m__ItemDiscountTotalPrevious
      End If
      rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
      If Gx_mode = System.Data.StatementType.Insert Then
        rowGeneralLedger.InvoiceGSTTotal = Me.m__InvoiceGSTTotalPrevious + rowInvoicesItems.ItemGSTAmountTotal
      ElseIf Gx_mode = System.Data.StatementType.Update Then
        rowGeneralLedger.InvoiceGSTTotal = Me.m__InvoiceGSTTotalPrevious + rowInvoicesItems.ItemGSTAmountTotal - Me.m__ItemGSTAmountTotalPrevious
      ElseIf Gx_mode = System.Data.StatementType.Delete Then
        rowGeneralLedger.InvoiceGSTTotal = Me.m__InvoiceGSTTotalPrevious - Me.m__ItemGSTAmountTotalPrevious
      End If

      ' GLGUID, InvoiceItemGUID and ItemGUID must not equal Guid.Empty. The first empty one,
      ' checked in that order, raises EmptyNotAllowedException with the field's label.
      If System.Guid.Empty.Equals(rowInvoicesItems.GLGUID) Then
        Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
      End If
      If System.Guid.Empty.Equals(rowInvoicesItems.InvoiceItemGUID) Then
        Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Invoice Item GUID"))
      End If
      If System.Guid.Empty.Equals(rowInvoicesItems.ItemGUID) Then
        Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Item GUID"))
      End If

    End Sub
    Private Sub CheckIntegrityErrorsInvoicesitems()

      ' The Appointments lookup runs only when InvoiceItemAppointmentGUID is non-null and not
      ' Guid.Empty. A set value with no matching Appointments row raises
      ' AppointmentsForeignKeyNotFoundException after the reader is closed.
      If Not rowInvoicesItems.IsInvoiceItemAppointmentGUIDNull Then
        If Not System.Guid.Empty.Equals(rowInvoicesItems.InvoiceItemAppointmentGUID) Then
          Dim cmInvoicesItemsSelect10 As ReadWriteCommand = Me.connDefault.GetCommand("SELECT [AppointmentGUID] AS InvoiceItemAppointmentGUID FROM [Appointments] WITH (NOLOCK) WHERE [AppointmentGUID] = @InvoiceItemAppointmentGUID ", False)
          If cmInvoicesItemsSelect10.IDbCommand.Parameters.Count = 0 Then
            cmInvoicesItemsSelect10.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", DbType.Guid))
          End If
          cmInvoicesItemsSelect10.SetParameterGuid(0, rowInvoicesItems("InvoiceItemAppointmentGUID"))

          Dim InvoicesItemsSelect10 As IDataReader = cmInvoicesItemsSelect10.FetchData

          'performing check to service reference Appointments
          If Not cmInvoicesItemsSelect10.HasMoreRows Then
            If Not rowInvoicesItems.InvoiceItemAppointmentGUID.Equals(System.Guid.Empty) Then
              'empty Table
              InvoicesItemsSelect10.Close()
              Throw New AppointmentsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointments")))
            End If
          End If
          InvoicesItemsSelect10.Close()
        End If
      End If

      Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub
#End Region
#End Region

  End Class
End Namespace
