' Saves invoice line items to the InvoicesItems table through the shared row rowInvoicesItems,
' with separate methods for inserting, updating and deleting. Insert and update run in a fixed
' order: a concurrency check, CheckExtendedTableInvoicesitems, AfterConfirmInvoicesitems, the
' parameterized statement, and finally the InvoicesItemsUpdated event. Delete sets Gx_mode to
' Delete first. It then runs OnDeleteControlsInvoicesitems in place of the table check, which
' recomputes the item's derived figures and moves the invoice totals in rowGeneralLedger using the
' Previous snapshot fields. ScanStartInvoicesitems opens a reader over every item of one GLGUID
' and hands it to ScanLoadInvoicesitems.
Option Strict On
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Globalization
Imports vellaLix.MPBF.Base


Namespace MPBF.SQL

Partial Public Class InvoiceDetailsDataAdapter 
	Implements vellaLix.MPBF.IInvoiceDetailsDataAdapter1
	Implements System.Data.IDataAdapter
	Implements IInvoiceDetailsDataAdapter

	''' <summary>
	''' Returns at once when Gx_mode is Insert, so only updates and deletes are checked. Otherwise
	''' it re-reads the stored row and compares every column except the key with the m__...Original
	''' values. It throws InvoicesItemsDataLockedException if the command reports Locked, and
	''' InvoicesItemsDataChangedException on any mismatch or when the row no longer exists. The
	''' reader is closed before every throw and on the normal exit.
	''' </summary>
	Private Sub CheckOptimisticConcurrencyInvoicesitems()
		If Gx_mode <> StatementType.Insert Then 
			Dim cmInvoicesItemsLock As ReadWriteCommand
			' UPDLOCK takes an update lock on the row as it is read. Columns are later read by
			' ordinal, so this column order must stay in step with the indexes 0 to 10 used below.
			cmInvoicesItemsLock = connDefault.GetCommand("SELECT [GLGUID], [InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [ItemGUID], [InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID , [InvoiceItemReferencedClientGUID] AS InvoiceItemReferencedClientGUID FROM [InvoicesItems] WITH (UPDLOCK) WHERE [InvoiceItemGUID] = @InvoiceItemGUID ", False)
			' The parameter is added only when the command has none, so a command that already
			' carries it only gets its value set.
			If cmInvoicesItemsLock.IDbCommand.Parameters.Count = 0
				cmInvoicesItemsLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID",DbType.Guid))
			End If 
			cmInvoicesItemsLock.SetParameterGuid(0,rowInvoicesItems("InvoiceItemGUID"))
			Dim InvoicesItemsLock As IDataReader
			InvoicesItemsLock = cmInvoicesItemsLock.FetchData()
			If cmInvoicesItemsLock.Locked Then
				InvoicesItemsLock.Close()
				Throw New InvoicesItemsDataLockedException(String.Format(Cultureinfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("InvoicesItems")))
			End If 
			' _Condition ends True when the first five compared columns do not all match. Because
			' HasMoreRows is tested together with GLGUID, a missing row also counts as changed.
			_Condition = False
			' Ordinal 1, InvoiceItemGUID, is not compared because it is the WHERE key and so
			' always matches.
			if (cmInvoicesItemsLock.HasMoreRows AndAlso m__GLGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock,0)))
				if (m__InvoiceItemSellPriceOriginal.Equals(dsDefault.Db.GetDecimal(InvoicesItemsLock,2)))
					if (m__ItemDiscountOriginal.Equals(dsDefault.Db.GetDecimal(InvoicesItemsLock,3)))
						if (m__ItemGSTAmountOriginal.Equals(dsDefault.Db.GetDecimal(InvoicesItemsLock,4)))
							if (m__ItemQuantityOriginal.Equals(dsDefault.Db.GetInt32(InvoicesItemsLock,5)))
							Else
								_Condition = True
							End if
						Else
							_Condition = True
						End if
					Else
						_Condition = True
					End if
				Else
					_Condition = True
				End if
			Else
				_Condition = True
			End if
			' The second stage checks code, description and the three remaining GUIDs. An empty
			' Then branch means the value matched; each Else closes the reader and throws the same
			' changed-data exception.
			If Not _Condition Then 
				If StringUtil.ObjectStringEquals(m__InvoiceItemCodeOriginal, dsDefault.Db.GetString(InvoicesItemsLock,6))
					If StringUtil.ObjectStringEquals(m__InvoiceItemDescriptionOriginal, dsDefault.Db.GetString(InvoicesItemsLock,7))
						If m__ItemGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock,8))
							If m__InvoiceItemAppointmentGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock,9)) AndAlso m__InvoiceItemReferencedClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(InvoicesItemsLock,10))
							Else
							InvoicesItemsLock.Close()
							Throw new InvoicesItemsDataChangedException(String.Format(Cultureinfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InvoicesItems")))
							End If
						Else
						InvoicesItemsLock.Close()
						Throw new InvoicesItemsDataChangedException(String.Format(Cultureinfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InvoicesItems")))
						End If
					Else
					InvoicesItemsLock.Close()
					Throw new InvoicesItemsDataChangedException(String.Format(Cultureinfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InvoicesItems")))
					End If
				Else
				InvoicesItemsLock.Close()
				Throw new InvoicesItemsDataChangedException(String.Format(Cultureinfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InvoicesItems")))
				End If
			Else
			InvoicesItemsLock.Close()
			Throw new InvoicesItemsDataChangedException(String.Format(Cultureinfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("InvoicesItems")))
			End If
			InvoicesItemsLock.Close()
		End If 
	End Sub

	''' <summary>
	''' Because Gx_mode is Insert here, the concurrency call returns without querying, and a
	''' duplicate key is detected only by the INSERT itself.
	''' </summary>
	Private Sub InsertInvoicesitems()
		Dim cmInvoicesItemsInsert As ReadWriteCommand
		CheckOptimisticConcurrencyInvoicesitems()
		CheckExtendedTableInvoicesitems()
		AfterConfirmInvoicesitems()
		' Parameters are matched by position, so the order in which they are added must follow the
		' SetParameter indexes 0 to 10 below.
		cmInvoicesItemsInsert = connDefault.GetCommand("INSERT INTO [InvoicesItems] ([GLGUID], [InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [ItemGUID], [InvoiceItemAppointmentGUID], [InvoiceItemReferencedClientGUID]) VALUES (@GLGUID, @InvoiceItemGUID, @InvoiceItemSellPrice, @ItemDiscount, @ItemGSTAmount, @ItemQuantity, @InvoiceItemCode, @InvoiceItemDescription, @ItemGUID, @InvoiceItemAppointmentGUID, @InvoiceItemReferencedClientGUID)", False)
		If cmInvoicesItemsInsert.IDbCommand.Parameters.Count = 0
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID",DbType.Guid))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID",DbType.Guid))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemSellPrice",DbType.Currency))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemDiscount",DbType.Currency))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGSTAmount",DbType.Currency))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemQuantity",DbType.Int32))
			' The sizes 50 and 250 fix the parameter lengths for the ANSI code and description
			' values.
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemCode",DbType.AnsiString,50))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemDescription",DbType.AnsiString,250))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID",DbType.Guid))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID",DbType.Guid))
			cmInvoicesItemsInsert.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemReferencedClientGUID",DbType.Guid))
		End If 
		' Adding DuplicateKey and ForeignKeyError to the mask lets those outcomes be read from
		' DupKey and ForeignKeyError after ExecuteStmt.
		cmInvoicesItemsInsert.ErrorMask = cmInvoicesItemsInsert.ErrorMask Or ErrorMask.DictionarySQLError Or ErrorMask.DuplicateKey
		cmInvoicesItemsInsert.ErrorMask = cmInvoicesItemsInsert.ErrorMask Or ErrorMask.ForeignKeyError
		cmInvoicesItemsInsert.SetParameterGuid(0,rowInvoicesItems("GLGUID"))
		cmInvoicesItemsInsert.SetParameterGuid(1,rowInvoicesItems("InvoiceItemGUID"))
		cmInvoicesItemsInsert.SetParameter(2,rowInvoicesItems("InvoiceItemSellPrice"))
		cmInvoicesItemsInsert.SetParameter(3,rowInvoicesItems("ItemDiscount"))
		cmInvoicesItemsInsert.SetParameter(4,rowInvoicesItems("ItemGSTAmount"))
		cmInvoicesItemsInsert.SetParameter(5,rowInvoicesItems("ItemQuantity"))
		cmInvoicesItemsInsert.SetParameter(6,rowInvoicesItems("InvoiceItemCode"))
		cmInvoicesItemsInsert.SetParameter(7,rowInvoicesItems("InvoiceItemDescription"))
		cmInvoicesItemsInsert.SetParameterGuid(8,rowInvoicesItems("ItemGUID"))
		cmInvoicesItemsInsert.SetParameterGuid(9,rowInvoicesItems("InvoiceItemAppointmentGUID"))
		cmInvoicesItemsInsert.SetParameterGuid(10,rowInvoicesItems("InvoiceItemReferencedClientGUID"))
		cmInvoicesItemsInsert.ExecuteStmt()
		' A second insert with an existing InvoiceItemGUID ends here with the "noupdate" message.
		If cmInvoicesItemsInsert.DupKey
			Throw new InvoicesItemsDuplicateKeyException(resourceManager.GetString("noupdate"))
		End If
		' On a foreign key failure, CheckIntegrityErrorsInvoicesitems is called to handle the
		' broken reference.
		If cmInvoicesItemsInsert.ForeignKeyError
			CheckIntegrityErrorsInvoicesitems()
		End If
		' The event is raised only when no exception came from the checks or the statement.
		OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems,StatementType.Insert))
	End Sub

	''' <summary>
	''' Follows the same order as insert, but the key appears only in the WHERE clause, so no
	''' DuplicateKey flag is added to the mask.
	''' </summary>
	Private Sub UpdateInvoicesitems()
		Dim cmInvoicesItemsUpdate As ReadWriteCommand
		CheckOptimisticConcurrencyInvoicesitems()
		CheckExtendedTableInvoicesitems()
		AfterConfirmInvoicesitems()
		cmInvoicesItemsUpdate = connDefault.GetCommand("UPDATE [InvoicesItems] SET [GLGUID]=@GLGUID, [InvoiceItemSellPrice]=@InvoiceItemSellPrice, [ItemDiscount]=@ItemDiscount, [ItemGSTAmount]=@ItemGSTAmount, [ItemQuantity]=@ItemQuantity, [InvoiceItemCode]=@InvoiceItemCode, [InvoiceItemDescription]=@InvoiceItemDescription, [ItemGUID]=@ItemGUID, [InvoiceItemAppointmentGUID]=@InvoiceItemAppointmentGUID , [InvoiceItemReferencedClientGUID]=@InvoiceItemReferencedClientGUID WHERE [InvoiceItemGUID] = @InvoiceItemGUID", False)
		If cmInvoicesItemsUpdate.IDbCommand.Parameters.Count = 0
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID",DbType.Guid))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemSellPrice",DbType.Currency))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemDiscount",DbType.Currency))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGSTAmount",DbType.Currency))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemQuantity",DbType.Int32))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemCode",DbType.AnsiString,50))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemDescription",DbType.AnsiString,250))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID",DbType.Guid))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID",DbType.Guid))
			' @InvoiceItemGUID is added ninth, before @InvoiceItemReferencedClientGUID, although
			' it comes last in the SQL text. SetParameterGuid indexes 9 and 10 follow this
			' collection order, so the two must change together.
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID",DbType.Guid))
			cmInvoicesItemsUpdate.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemReferencedClientGUID",DbType.Guid))
		End If 
		cmInvoicesItemsUpdate.ErrorMask = cmInvoicesItemsUpdate.ErrorMask Or ErrorMask.DictionarySQLError
		cmInvoicesItemsUpdate.ErrorMask = cmInvoicesItemsUpdate.ErrorMask Or ErrorMask.ForeignKeyError
		cmInvoicesItemsUpdate.SetParameterGuid(0,rowInvoicesItems("GLGUID"))
		cmInvoicesItemsUpdate.SetParameter(1,rowInvoicesItems("InvoiceItemSellPrice"))
		cmInvoicesItemsUpdate.SetParameter(2,rowInvoicesItems("ItemDiscount"))
		cmInvoicesItemsUpdate.SetParameter(3,rowInvoicesItems("ItemGSTAmount"))
		cmInvoicesItemsUpdate.SetParameter(4,rowInvoicesItems("ItemQuantity"))
		cmInvoicesItemsUpdate.SetParameter(5,rowInvoicesItems("InvoiceItemCode"))
		cmInvoicesItemsUpdate.SetParameter(6,rowInvoicesItems("InvoiceItemDescription"))
		cmInvoicesItemsUpdate.SetParameterGuid(7,rowInvoicesItems("ItemGUID"))
		cmInvoicesItemsUpdate.SetParameterGuid(8,rowInvoicesItems("InvoiceItemAppointmentGUID"))
		cmInvoicesItemsUpdate.SetParameterGuid(9,rowInvoicesItems("InvoiceItemGUID"))
		cmInvoicesItemsUpdate.SetParameterGuid(10,rowInvoicesItems("InvoiceItemReferencedClientGUID"))
		cmInvoicesItemsUpdate.ExecuteStmt()
		If cmInvoicesItemsUpdate.ForeignKeyError
			CheckIntegrityErrorsInvoicesitems()
		End If
		OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems,StatementType.Update))
	End Sub

	Private Sub DeleteInvoicesitems()
		Dim cmInvoicesItemsDelete As ReadWriteCommand
		' Setting the mode first makes the concurrency check run and sends
		' OnDeleteControlsInvoicesitems into its Delete branches.
		Gx_mode = StatementType.Delete
		CheckOptimisticConcurrencyInvoicesitems()
		' The ledger totals are adjusted while the row still holds its values, before the DELETE
		' runs and before the DataRow is marked deleted.
		OnDeleteControlsInvoicesitems()
		AfterConfirmInvoicesitems()
		cmInvoicesItemsDelete = connDefault.GetCommand("DELETE FROM [InvoicesItems]  WHERE [InvoiceItemGUID] = @InvoiceItemGUID", False)
		If cmInvoicesItemsDelete.IDbCommand.Parameters.Count = 0
			cmInvoicesItemsDelete.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceItemGUID",DbType.Guid))
		End If 
		cmInvoicesItemsDelete.ErrorMask = cmInvoicesItemsDelete.ErrorMask Or ErrorMask.DictionarySQLError
		cmInvoicesItemsDelete.SetParameterGuid(0,rowInvoicesItems("InvoiceItemGUID"))
		cmInvoicesItemsDelete.ExecuteStmt()
		' Handlers receive the row before rowInvoicesItems.Delete(); after that call the row's
		' current values can no longer be read.
		OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems,StatementType.Delete))
		rowInvoicesItems.Delete()
		' Gx_mode leaves this method as Delete, the value it already held before these three
		' lines.
		sMode43 = Gx_mode
		Gx_mode = StatementType.Delete
		Gx_mode = sMode43
	End Sub

	''' <summary>
	''' Refreshes ConsultationTypeColour and AccountGUID from Items, then recomputes the item's
	''' derived amounts. It updates five invoice totals in rowGeneralLedger according to Gx_mode:
	''' Insert adds the new item amount, Update adds the new amount and subtracts the previous one,
	''' and Delete only subtracts the previous one. Any other mode leaves those totals unchanged.
	''' </summary>
	Private Sub OnDeleteControlsInvoicesitems()
		Dim cmDeleteControlsInvoicesItemsSelect As ReadWriteCommand
		cmDeleteControlsInvoicesitemsSelect = connDefault.GetCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WITH (NOLOCK) WHERE [ItemGUID] = @ItemGUID ", False)
		If cmDeleteControlsInvoicesitemsSelect.IDbCommand.Parameters.Count = 0
			cmDeleteControlsInvoicesitemsSelect.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ItemGUID",DbType.Guid))
		End If 
		cmDeleteControlsInvoicesitemsSelect.SetParameterGuid(0,rowInvoicesItems("ItemGUID"))
		Dim DeleteControlsInvoicesItemsSelect As IDataReader
		DeleteControlsInvoicesitemsSelect = cmDeleteControlsInvoicesitemsSelect.FetchData()
		' When no Items row matches, both fields keep their current values.
		If cmDeleteControlsInvoicesitemsSelect.HasMoreRows
			rowInvoicesItems("ConsultationTypeColour")=dsDefault.Db.GetInt32(DeleteControlsInvoicesItemsSelect,0)
			rowInvoicesItems("AccountGUID")=dsDefault.Db.GetGuidNE(DeleteControlsInvoicesItemsSelect,1)
		End If
		DeleteControlsInvoicesItemsSelect.Close()
		' Example: sell price 100, discount 10 and GST 9 give a nett price of 99. With a quantity
		' of 3, the sell price total is 300.
		rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount
		rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity
		If (Gx_mode = StatementType.Insert) Then
		' Example: with a previous invoice total of 1000, inserting the 300 item gives 1300.
		' Updating an item whose previous total was 200 gives 1000 + 300 - 200 = 1100, and
		' deleting it gives 1000 - 200 = 800.
		rowGeneralLedger.InvoiceSellPriceTotal = m__InvoiceSellPriceTotalPrevious + rowInvoicesItems.InvoiceItemSellPriceTotal
		Elseif (Gx_mode = StatementType.Update) Then
		rowGeneralLedger.InvoiceSellPriceTotal = m__InvoiceSellPriceTotalPrevious + rowInvoicesItems.InvoiceItemSellPriceTotal - m__InvoiceItemSellPriceTotalPrevious
		Elseif (Gx_mode = StatementType.Delete) Then
		rowGeneralLedger.InvoiceSellPriceTotal = m__InvoiceSellPriceTotalPrevious - m__InvoiceItemSellPriceTotalPrevious
		End if
		rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
		' If either total is null, ItemSellPriceLessDiscount keeps its old value. Otherwise 300 -
		' 30 = 270 in the example.
		If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull() AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull()
			rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
		End If
		If (Gx_mode = StatementType.Insert) Then
		' The same add, replace or subtract pattern applies here, using the discounted line amount
		' and its own Previous snapshots.
		rowGeneralLedger.ItemSellPriceLessDiscountTotal = m__ItemSellPriceLessDiscountTotalPrevious + rowInvoicesItems.ItemSellPriceLessDiscount
		Elseif (Gx_mode = StatementType.Update) Then
		rowGeneralLedger.ItemSellPriceLessDiscountTotal = m__ItemSellPriceLessDiscountTotalPrevious + rowInvoicesItems.ItemSellPriceLessDiscount - m__ItemSellPriceLessDiscountPrevious
		Elseif (Gx_mode = StatementType.Delete) Then
		rowGeneralLedger.ItemSellPriceLessDiscountTotal = m__ItemSellPriceLessDiscountTotalPrevious - m__ItemSellPriceLessDiscountPrevious
		End if
		If (Gx_mode = StatementType.Insert) Then
		' The discount total per line is ItemDiscount times quantity, 10 x 3 = 30 in the example.
		' It is rolled into the invoice's discount total the same way.
		rowGeneralLedger.InvoiceDiscountTotal = m__InvoiceDiscountTotalPrevious + rowInvoicesItems.ItemDiscountTotal
		Elseif (Gx_mode = StatementType.Update) Then
		rowGeneralLedger.InvoiceDiscountTotal = m__InvoiceDiscountTotalPrevious + rowInvoicesItems.ItemDiscountTotal - m__ItemDiscountTotalPrevious
		Elseif (Gx_mode = StatementType.Delete) Then
		rowGeneralLedger.InvoiceDiscountTotal = m__InvoiceDiscountTotalPrevious - m__ItemDiscountTotalPrevious
		End if
		' The GST per line is 9 x 3 = 27 in the example; the invoice GST total is then adjusted by
		' mode.
		rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
		If (Gx_mode = StatementType.Insert) Then
		rowGeneralLedger.InvoiceGSTTotal = m__InvoiceGSTTotalPrevious + rowInvoicesItems.ItemGSTAmountTotal
		Elseif (Gx_mode = StatementType.Update) Then
		rowGeneralLedger.InvoiceGSTTotal = m__InvoiceGSTTotalPrevious + rowInvoicesItems.ItemGSTAmountTotal - m__ItemGSTAmountTotalPrevious
		Elseif (Gx_mode = StatementType.Delete) Then
		rowGeneralLedger.InvoiceGSTTotal = m__InvoiceGSTTotalPrevious - m__ItemGSTAmountTotalPrevious
		End if
		' ItemTotal is recomputed only when the nett price is present, giving 99 x 3 = 297 in the
		' example. Otherwise it keeps its earlier value, which then feeds the grand total.
		If Not rowInvoicesItems.IsItemNettPriceNull()
			rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
		End If
		If (Gx_mode = StatementType.Insert) Then
		rowGeneralLedger.InvoiceGrandTotal = m__InvoiceGrandTotalPrevious + rowInvoicesItems.ItemTotal
		Elseif (Gx_mode = StatementType.Update) Then
		rowGeneralLedger.InvoiceGrandTotal = m__InvoiceGrandTotalPrevious + rowInvoicesItems.ItemTotal - m__ItemTotalPrevious
		Elseif (Gx_mode = StatementType.Delete) Then
		rowGeneralLedger.InvoiceGrandTotal = m__InvoiceGrandTotalPrevious - m__ItemTotalPrevious
		End if
End Sub

	''' <summary>
	''' Selects every item whose GLGUID matches the current row, ordered by InvoiceItemGUID. The
	''' inner join with Items supplies colour and account, and it leaves out any item with no
	''' matching Items row. The reader is kept in InvoicesItemsSelect2, and RcdFound43 is reset to
	''' 0, before ScanLoadInvoicesitems reads from them.
	''' </summary>
	Private Sub ScanStartInvoicesitems()
		cmInvoicesItemsSelect2 = connDefault.GetCommand("SELECT T1.[GLGUID], T1.[InvoiceItemGUID], T1.[InvoiceItemSellPrice], T1.[ItemDiscount], T1.[ItemGSTAmount], T1.[ItemQuantity], T1.[InvoiceItemCode], T1.[InvoiceItemDescription], T2.[ConsultationTypeColour], T1.[ItemGUID], T2.[AccountGUID], T1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID, T1.[InvoiceItemReferencedClientGUID] AS InvoiceItemReferencedClientGUID FROM ([InvoicesItems] T1 WITH (NOLOCK) INNER JOIN [Items] T2 WITH (NOLOCK) ON T2.[ItemGUID] = T1.[ItemGUID]) WHERE T1.[GLGUID] = @GLGUID ORDER BY T1.[InvoiceItemGUID] ", False)
		If cmInvoicesItemsSelect2.IDbCommand.Parameters.Count = 0
			cmInvoicesItemsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID",DbType.Guid))
		End If 
		cmInvoicesItemsSelect2.SetParameterGuid(0,rowInvoicesItems("GLGUID"))
		InvoicesItemsSelect2 = cmInvoicesItemsSelect2.FetchData()
		RcdFound43 = 0
		ScanLoadInvoicesitems()
	End Sub

End Class

End Namespace
