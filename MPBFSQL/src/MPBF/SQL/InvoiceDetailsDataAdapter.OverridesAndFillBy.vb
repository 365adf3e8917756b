' Writes invoice line items to the InvoicesItems table and reads general-ledger rows into an
' InvoiceDetailsDataSet through the Deklarit data layer. Insert, update and delete each run the
' shared check steps, build a parameterized statement from the current rowInvoicesItems, execute
' it, read the command's error flags and then raise OnInvoicesItemsUpdated. Each fill and count
' call first runs InitializeMembers, then opens connDefault from dsDefault using the transaction
' held in daCurrentTransaction. Fills put their filter value into a new GeneralLedger row and call
' the matching Load method, and every public fill and count ends with Cleanup. Instance fields
' (connDefault, InvoiceDetailsSet, rowGeneralLedger, recordCount) carry state between these steps
' within one call.
Imports Deklarit.Data
Imports System.Globalization
Imports System.Resources
Imports vellaLix.MPBF
Imports Microsoft.Practices.EnterpriseLibrary.Common


Namespace MPBF.SQL
    Partial Public Class InvoiceDetailsDataAdapter
        Implements IInvoiceDetailsDataAdapter1

#Region "Insert overrides"

        ''' <summary>
        ''' Insert a new record
        ''' </summary>
        Private Sub InsertInvoicesitems_Override()
            ' The table check and the confirm step run before any SQL is built, so an exception
            ' from either stops the insert before the database is touched.
            Me.CheckExtendedTableInvoicesitems()

            Me.AfterConfirmInvoicesitems()

            ' All eleven columns, including the key InvoiceItemGUID, are written, so the row must
            ' already hold its key value before this runs.
            Dim cmInsert As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("INSERT INTO [InvoicesItems] ([GLGUID], [InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [ItemGUID], [InvoiceItemAppointmentGUID], [InvoiceItemReferencedClientGUID]) VALUES (@GLGUID, @InvoiceItemGUID, @InvoiceItemSellPrice, @ItemDiscount, @ItemGSTAmount, @ItemQuantity, @InvoiceItemCode, @InvoiceItemDescription, @ItemGUID, @InvoiceItemAppointmentGUID, @InvoiceItemReferencedClientGUID)", False)

            ' Parameters are added only when the command has none, so a command that already
            ' carries its set is not given a second one. The order of Add calls fixes the
            ' positions used by SetParameter below.
            If cmInsert.IDbCommand.Parameters.Count = 0 Then
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@GLGUID", System.Data.DbType.Guid))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemGUID", System.Data.DbType.Guid))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemSellPrice", System.Data.DbType.Currency))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemDiscount", System.Data.DbType.Currency))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemGSTAmount", System.Data.DbType.Currency))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemQuantity", System.Data.DbType.Int32))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemCode", System.Data.DbType.AnsiString, 50))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemDescription", System.Data.DbType.AnsiString, 250))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemGUID", System.Data.DbType.Guid))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", System.Data.DbType.Guid))
                cmInsert.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemReferencedClientGUID", System.Data.DbType.Guid))
            End If

            ' The insert masks both the ambiguous-columns and the invalid-column-value exceptions;
            ' the update and delete mask only the first. Insert and update also flag foreign-key
            ' errors, and insert duplicate keys, which are tested after the statement.
            cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DisableDataToAmbiguousColumnsException
            cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.DisableInvalidColumnValueException
            cmInsert.ErrorMask = cmInsert.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError Or Deklarit.Data.ErrorMask.DuplicateKey

            ' Positions 0 to 10 follow the Add order above. Guid columns go through
            ' SetParameterGuid, and money, integer and text values go through SetParameter.
            cmInsert.SetParameterGuid(0, Me.rowInvoicesItems.Item("GLGUID"))
            cmInsert.SetParameterGuid(1, Me.rowInvoicesItems.Item("InvoiceItemGUID"))
            cmInsert.SetParameter(2, Me.rowInvoicesItems.Item("InvoiceItemSellPrice"))
            cmInsert.SetParameter(3, Me.rowInvoicesItems.Item("ItemDiscount"))
            cmInsert.SetParameter(4, Me.rowInvoicesItems.Item("ItemGSTAmount"))
            cmInsert.SetParameter(5, Me.rowInvoicesItems.Item("ItemQuantity"))
            cmInsert.SetParameter(6, Me.rowInvoicesItems.Item("InvoiceItemCode"))
            cmInsert.SetParameter(7, Me.rowInvoicesItems.Item("InvoiceItemDescription"))
            cmInsert.SetParameterGuid(8, Me.rowInvoicesItems.Item("ItemGUID"))
            cmInsert.SetParameterGuid(9, Me.rowInvoicesItems.Item("InvoiceItemAppointmentGUID"))
            cmInsert.SetParameterGuid(10, Me.rowInvoicesItems.Item("InvoiceItemReferencedClientGUID"))
            ' Failures covered by the mask do not raise here. They are reported through the DupKey
            ' and ForeignKeyError flags that are tested next.
            cmInsert.ExecuteStmt()

            ' A duplicate key is checked before foreign keys, so a row that hits both errors
            ' reports only the duplicate. The message is the "noupdate" resource string.
            If cmInsert.DupKey Then
                Throw New InvoicesItemsDuplicateKeyException(Me.resourceManager.GetString("noupdate"))
            End If

            ' CheckIntegrityErrorsInvoicesitems is left to decide how a foreign-key failure is
            ' reported. No exception is thrown on this line itself.
            If cmInsert.ForeignKeyError Then
                Me.CheckIntegrityErrorsInvoicesitems()
            End If

            ' The event fires only once both error checks have passed without throwing, and it
            ' carries the row and the Insert statement type.
            OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(Me.rowInvoicesItems, System.Data.StatementType.Insert))

        End Sub


#End Region

#Region "Update overrides"

        ''' <summary>
        ''' Update a record
        ''' </summary>
        Private Sub UpdateInvoicesitems_Override()
            ' Runs the same pre-checks as the insert, in the same order.
            Me.CheckExtendedTableInvoicesitems()

            Me.AfterConfirmInvoicesitems()

            ' The row is matched by InvoiceItemGUID, which appears only in the WHERE clause, so an
            ' update never changes the key. If no row has that key, nothing is changed.
            Dim cmUpdate As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("UPDATE [InvoicesItems] SET [GLGUID]=@GLGUID, [InvoiceItemSellPrice]=@InvoiceItemSellPrice, [ItemDiscount]=@ItemDiscount, [ItemGSTAmount]=@ItemGSTAmount, [ItemQuantity]=@ItemQuantity, [InvoiceItemCode]=@InvoiceItemCode, [InvoiceItemDescription]=@InvoiceItemDescription, [ItemGUID]=@ItemGUID, [InvoiceItemAppointmentGUID]=@InvoiceItemAppointmentGUID, [InvoiceItemReferencedClientGUID]=@InvoiceItemReferencedClientGUID  WHERE [InvoiceItemGUID] = @InvoiceItemGUID", False)

            ' In this Add order @InvoiceItemGUID is tenth, so it is bound at position 9 below
            ' rather than at its place in the SQL text.
            If cmUpdate.IDbCommand.Parameters.Count = 0 Then
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@GLGUID", System.Data.DbType.Guid))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemSellPrice", System.Data.DbType.Currency))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemDiscount", System.Data.DbType.Currency))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemGSTAmount", System.Data.DbType.Currency))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemQuantity", System.Data.DbType.Int32))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemCode", System.Data.DbType.AnsiString, 50))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemDescription", System.Data.DbType.AnsiString, 250))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ItemGUID", System.Data.DbType.Guid))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemAppointmentGUID", System.Data.DbType.Guid))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemGUID", System.Data.DbType.Guid))
                cmUpdate.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemReferencedClientGUID", System.Data.DbType.Guid))
            End If

            ' Unlike the insert, this mask leaves out the invalid-column-value and duplicate-key
            ' flags, and no DupKey test follows.
            cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.DisableDataToAmbiguousColumnsException
            cmUpdate.ErrorMask = cmUpdate.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKeyError
            cmUpdate.SetParameterGuid(0, Me.rowInvoicesItems.Item("GLGUID"))
            cmUpdate.SetParameter(1, Me.rowInvoicesItems.Item("InvoiceItemSellPrice"))
            cmUpdate.SetParameter(2, Me.rowInvoicesItems.Item("ItemDiscount"))
            cmUpdate.SetParameter(3, Me.rowInvoicesItems.Item("ItemGSTAmount"))
            cmUpdate.SetParameter(4, Me.rowInvoicesItems.Item("ItemQuantity"))
            cmUpdate.SetParameter(5, Me.rowInvoicesItems.Item("InvoiceItemCode"))
            cmUpdate.SetParameter(6, Me.rowInvoicesItems.Item("InvoiceItemDescription"))
            cmUpdate.SetParameterGuid(7, Me.rowInvoicesItems.Item("ItemGUID"))
            cmUpdate.SetParameterGuid(8, Me.rowInvoicesItems.Item("InvoiceItemAppointmentGUID"))
            ' Position 9 is the WHERE key. Swapping it with position 10 would match rows by the
            ' referenced-client value.
            cmUpdate.SetParameterGuid(9, Me.rowInvoicesItems.Item("InvoiceItemGUID"))
            cmUpdate.SetParameterGuid(10, Me.rowInvoicesItems.Item("InvoiceItemReferencedClientGUID"))
            cmUpdate.ExecuteStmt()

            ' A foreign-key failure is passed to the same integrity check the insert uses.
            If cmUpdate.ForeignKeyError Then
                Me.CheckIntegrityErrorsInvoicesitems()
            End If

            ' Raised after a successful execute, with StatementType.Update.
            OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(Me.rowInvoicesItems, System.Data.StatementType.Update))

        End Sub


#End Region

#Region "Delete overrides"

        ''' <summary>
        ''' Delete a record
        ''' </summary>
        Private Sub DeleteInvoicesitems_override()
            ' Gx_mode is set to Delete before the delete controls run, so those controls see
            ' delete mode.
            Me.Gx_mode = StatementType.Delete

            ' The delete controls and the confirm step run before the DELETE is built. An
            ' exception from either leaves the database row in place.
            Me.OnDeleteControlsInvoicesitems()

            Me.AfterConfirmInvoicesitems()

            ' Deletes by key alone. Only an ambiguous-columns mask is set, and no error flag is
            ' read after execution.
            Dim cmDelete As Deklarit.Data.ReadWriteCommand = Me.connDefault.GetCommand("DELETE FROM [InvoicesItems]  WHERE [InvoiceItemGUID] = @InvoiceItemGUID", False)

            ' Set parameters
            If cmDelete.IDbCommand.Parameters.Count = 0 Then
                cmDelete.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@InvoiceItemGUID", DbType.Guid))
            End If

            cmDelete.ErrorMask = cmDelete.ErrorMask Or ErrorMask.DisableDataToAmbiguousColumnsException

            cmDelete.SetParameterGuid(0, Me.rowInvoicesItems.Item("InvoiceItemGUID"))

            ' Execute the statement
            cmDelete.ExecuteStmt()

            ' The event fires before rowInvoicesItems.Delete(), so handlers still see the row in
            ' its pre-delete state.
            OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(Me.rowInvoicesItems, System.Data.StatementType.Delete))

            ' Marks the DataSet row deleted only after the database statement and the event have
            ' both completed.
            Me.rowInvoicesItems.Delete()
            ' These lines save Gx_mode in sMode43, set Delete, then restore the saved value, so
            ' Gx_mode ends as it was before them.
            Me.sMode43 = Me.Gx_mode
            Me.Gx_mode = StatementType.Delete
            Me.Gx_mode = Me.sMode43

        End Sub


#End Region

        ''' <summary>
        ''' The constructor stores only the GeneralLedger column list, aliased TM1, in
        ''' m_SelectString39. Connection and dataset setup wait until InitializeMembers runs at the
        ''' start of each operation.
        ''' </summary>
        Public Sub New()
            ' Three columns carry explicit aliases equal to their own names, so readers see the
            ' same column names as for the unaliased columns.
            m_SelectString39 = "TM1.[GLGUID], TM1.[InvoicePrinted], TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLID], TM1.[GLPaidByClientEntryTypeID], TM1.[ChequeNumber], TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], TM1.[GLAutoGeneratePayment], TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, TM1.[GLLocationID] AS GLLocationID"
        End Sub
        ''' <summary>
        ''' Every fill and count method calls this first. It builds a fresh dataset and a fresh
        ''' DataStore each time, so no connection state from an earlier call is reused.
        ''' </summary>
        Private Sub InitializeMembers()
            ' Fill methods replace this placeholder with the caller's dataset right after this
            ' method returns.
            Me.InvoiceDetailsSet = New vellaLix.MPBF.InvoiceDetailsDataSet()
            Initialize()
            ' The DataStore uses the SQL Server 2005 handler, the System.Data.SqlClient provider
            ' and the configured connection string. The transaction slot name ties it to
            ' DeklaritTransaction.
            Me.dsDefault = New Deklarit.Data.DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        End Sub
        ''' <summary>
        ''' The stored transaction is passed to every GetReadWriteConnection call here, so fills and
        ''' counts run inside it when one is set.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements IInvoiceDetailsDataAdapter1.Transaction
            Get
                Transaction = Me.daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                Me.daCurrentTransaction = Value


            End Set
        End Property

        ''' <summary>
        ''' The setter discards its value, so this always reads Passthrough.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IInvoiceDetailsDataAdapter1.MissingMappingAction
            Get
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' The setter discards its value, so this always reads Ignore.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IInvoiceDetailsDataAdapter1.MissingSchemaAction
            Get
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read builds a new, empty collection, so mappings added to the returned object are
        ''' not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IInvoiceDetailsDataAdapter1.TableMappings
            Get
                TableMappings = New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Returns the tables the dataset already holds and does not query the database. schemaType
        ''' is not used.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IInvoiceDetailsDataAdapter1.FillSchema
            ' The upper bound is Count - 1. With two tables this gives an array of length 2, and
            ' with none it gives a zero-length array.
            Dim tableSchemas(dataSet.Tables.Count - 1) As System.Data.DataTable
            dataSet.Tables.CopyTo(tableSchemas, 0)
            FillSchema = tableSchemas
        End Function


        ''' <summary>
        ''' Reads the GLGUID column and delegates to the Guid overload. A DBNull value there makes
        ''' CType throw InvalidCastException.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
            Fill = Me.Fill(dataSet, CType(dataRecord.Item("GLGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, but reads from a DataRow.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer Implements IInvoiceDetailsDataAdapter1.Fill
            Fill = Me.Fill(dataSet, CType(dataRecord.Item("GLGUID"), System.Guid))
        End Function

        ''' <summary>
        ''' Loads one general-ledger entry by key and turns "not found" into an exception instead of
        ''' a False result.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLGUID As System.Guid) As Integer Implements IInvoiceDetailsDataAdapter1.Fill
            If (Me.FillByGLGUID(dataSet, gLGUID) = False) Then
                ' The message is the "inex" resource formatted with the localized "GeneralLedger"
                ' table name, using invariant culture for the formatting.
                Throw New GeneralLedgerNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), New Object() {resourceManagerTables.GetString("GeneralLedger")}))
            End If

            ' Success always returns 0, not the number of rows loaded.
            Fill = 0
        End Function

        ''' <summary>
        ''' Without a usable fill parameter this loads every general-ledger row. With one, it loads
        ''' only the entry with that key.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet) As Integer Implements IInvoiceDetailsDataAdapter1.Fill
            ' When a fill parameter value is set, it is parsed with New Guid(String),
            ' so its text must be in a GUID format or a FormatException is raised.
            If (Not Me.fillDataParameters Is Nothing AndAlso Not Me.fillDataParameters(0).Value Is Nothing) Then
                ' This branch does no initialization of its own; the Guid overload runs
                ' InitializeMembers and Cleanup through FillByGLGUID. It can also throw
                ' GeneralLedgerNotFoundException.
                Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()))
            Else
                ' InitializeMembers sits inside the Try here, so Cleanup still runs if it throws.
                Try
                    'initialize all non-table specific members using lazy instantiation (on-demand instancing) 
                    Me.InitializeMembers()

                    ' Open connection
                    Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                    ' The caller's dataset replaces the one InitializeMembers created, so the load
                    ' fills the caller's tables.
                    Me.InvoiceDetailsSet = dataSet
                    ' Start 0 and max -1 are the same bounds the non-paged fills pass to their
                    ' loads.
                    Me.LoadChildGeneralledger(0, -1)

                    ' AcceptChanges marks the loaded rows unchanged, so a later update pass does
                    ' not treat them as new inserts.
                    dataSet.AcceptChanges()
                Finally
                    Me.Cleanup()
                End Try
            End If
            ' Return Nothing in an Integer function yields 0, so both branches return 0.
            Return Nothing

        End Function


        ''' <summary>
        ''' Returns True when LoadByGLGUID found the entry and False when it did not, and never
        ''' throws for a missing key. Fill(dataSet, Guid) is the variant that throws.
        ''' </summary>
        Public Overridable Function FillByGLGUID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLGUID As System.Guid) As Boolean Implements IInvoiceDetailsDataAdapter.FillByGLGUID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                ' This new row is not added to the table here. It only carries the GLGUID
                ' condition into LoadByGLGUID.
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLGUID = gLGUID

                ' Bounds 0 and -1 are the same ones used by the other non-paged loads.
                Me.LoadByGLGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try

            ' RcdFound39 is set during the load and read after Cleanup. A value of 0 means no row
            ' matched.
            If Me.RcdFound39 = CType(0, System.Int16) Then
                Return False
            End If
            Return True
        End Function


        ''' <summary>
        ''' Loads every ledger entry whose GLAutoGeneratedPaymentGUID matches the argument. The
        ''' result is always 0, not a row count.
        ''' </summary>
        Public Overridable Function FillByGLAutoGeneratedPaymentGUID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLAutoGeneratedPaymentGUID As System.Guid) As Integer Implements IInvoiceDetailsDataAdapter.FillByGLAutoGeneratedPaymentGUID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLAutoGeneratedPaymentGUID = gLAutoGeneratedPaymentGUID

                Me.LoadByGLAutoGeneratedPaymentGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            ' Return Nothing yields 0 for an Integer. Callers needing the number of matches should
            ' use GetRecordCountByGLAutoGeneratedPaymentGUID.
            Return Nothing
        End Function


        ''' <summary>
        ''' Paged form of FillByGLAutoGeneratedPaymentGUID. It differs only in passing startRow and
        ''' maxRows to the load instead of 0 and -1.
        ''' </summary>
        Public Overridable Function FillPageByGLAutoGeneratedPaymentGUID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLAutoGeneratedPaymentGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillPageByGLAutoGeneratedPaymentGUID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLAutoGeneratedPaymentGUID = gLAutoGeneratedPaymentGUID

                Me.LoadByGLAutoGeneratedPaymentGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' The public wrapper owns setup and teardown. The Finally block runs Cleanup whether the
        ''' count succeeds or throws.
        ''' </summary>
        Public Overridable Function GetRecordCountByGLAutoGeneratedPaymentGUID(ByVal gLAutoGeneratedPaymentGUID As System.Guid) As Integer Implements IInvoiceDetailsDataAdapter.GetRecordCountByGLAutoGeneratedPaymentGUID
            Try
                ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
                Me.InitializeMembers()

                Return Me.GetInternalRecordCountByGLAutoGeneratedPaymentGUID(gLAutoGeneratedPaymentGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Counts matching rows with one SELECT COUNT(*). It opens connDefault itself and relies on
        ''' the caller to run Cleanup afterwards.
        ''' </summary>
        Private Function GetInternalRecordCountByGLAutoGeneratedPaymentGUID(ByVal gLAutoGeneratedPaymentGUID As System.Guid) As Integer

            ' Open connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Get select command
            Me.cmGeneralLedgerSelect1 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLAutoGeneratedPaymentGUID] = @GLAutoGeneratedPaymentGUID ", False)

            ' Set input parameters
            If Me.cmGeneralLedgerSelect1.IDbCommand.Parameters.Count = 0 Then
                Me.cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@GLAutoGeneratedPaymentGUID", DbType.Guid))
            End If
            ' The single parameter sits at position 0, matching the one Add call above.
            Me.cmGeneralLedgerSelect1.SetParameterGuid(0, gLAutoGeneratedPaymentGUID)

            ' Get datareader
            Me.GeneralLedgerSelect1 = Me.cmGeneralLedgerSelect1.FetchData()


            ' Column 0 is the COUNT(*) value. A DBNull there is mapped to 0. Otherwise the value
            ' is read as a 32-bit integer into the recordCount field.
            If Me.GeneralLedgerSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                Me.recordCount = Me.GeneralLedgerSelect1.GetInt32(0)
            End If
            ' The reader is closed before returning so the connection is free for the Cleanup that
            ' follows in the wrapper.
            Me.GeneralLedgerSelect1.Close()

            Return recordCount

        End Function

        ''' <summary>
        ''' Same flow as the other fill-by methods, filtering the ledger on ClientGUID. Always
        ''' returns 0.
        ''' </summary>
        Public Overridable Function FillByClientGUID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IInvoiceDetailsDataAdapter.FillByClientGUID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.ClientGUID = clientGUID

                Me.LoadByClientGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function


        ''' <summary>
        ''' Paged form of FillByClientGUID. startRow and maxRows go straight to LoadByClientGUID.
        ''' </summary>
        Public Overridable Function FillPageByClientGUID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillPageByClientGUID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.ClientGUID = clientGUID

                Me.LoadByClientGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Wraps GetInternalRecordCountByClientGUID with InitializeMembers and a Cleanup in
        ''' Finally.
        ''' </summary>
        Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer Implements IInvoiceDetailsDataAdapter.GetRecordCountByClientGUID
            Try
                ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
                Me.InitializeMembers()

                Return Me.GetInternalRecordCountByClientGUID(clientGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Same counting steps as the payment-GUID count, using cmGeneralLedgerSelect2 and a Guid
        ''' parameter on ClientGUID.
        ''' </summary>
        Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As System.Guid) As Integer

            ' Open connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Get select command
            Me.cmGeneralLedgerSelect2 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

            ' Set input parameters
            If Me.cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0 Then
                Me.cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            Me.cmGeneralLedgerSelect2.SetParameterGuid(0, clientGUID)

            ' Get datareader
            Me.GeneralLedgerSelect2 = Me.cmGeneralLedgerSelect2.FetchData()


            ' A null count is mapped to 0. Otherwise the integer at column 0 is stored in
            ' recordCount and returned.
            If Me.GeneralLedgerSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                Me.recordCount = Me.GeneralLedgerSelect2.GetInt32(0)
            End If
            Me.GeneralLedgerSelect2.Close()

            Return recordCount

        End Function

        ''' <summary>
        ''' Filters the ledger on the integer GLPractitionerID, using the same setup, load and
        ''' cleanup steps as the Guid filters. Always returns 0.
        ''' </summary>
        Public Overridable Function FillByGLPractitionerID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLPractitionerID As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillByGLPractitionerID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLPractitionerID = gLPractitionerID

                Me.LoadByGLPractitionerID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function


        ''' <summary>
        ''' Paged form of FillByGLPractitionerID, passing startRow and maxRows to
        ''' LoadByGLPractitionerID.
        ''' </summary>
        Public Overridable Function FillPageByGLPractitionerID(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLPractitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillPageByGLPractitionerID
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLPractitionerID = gLPractitionerID

                Me.LoadByGLPractitionerID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Wraps GetInternalRecordCountByGLPractitionerID with InitializeMembers and a Cleanup in
        ''' Finally.
        ''' </summary>
        Public Overridable Function GetRecordCountByGLPractitionerID(ByVal gLPractitionerID As Integer) As Integer Implements IInvoiceDetailsDataAdapter.GetRecordCountByGLPractitionerID
            Try
                ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
                Me.InitializeMembers()

                Return Me.GetInternalRecordCountByGLPractitionerID(gLPractitionerID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Counts ledger rows for one practitioner through cmGeneralLedgerSelect3. The parameter is
        ''' an Int32, so it is set with SetParameter rather than SetParameterGuid.
        ''' </summary>
        Private Function GetInternalRecordCountByGLPractitionerID(ByVal gLPractitionerID As Integer) As Integer

            ' Open connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Get select command
            Me.cmGeneralLedgerSelect3 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLPractitionerID] = @GLPractitionerID ", False)

            ' Set input parameters
            If Me.cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
                Me.cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@GLPractitionerID", DbType.Int32))
            End If
            Me.cmGeneralLedgerSelect3.SetParameter(0, gLPractitionerID)

            ' Get datareader
            Me.GeneralLedgerSelect3 = Me.cmGeneralLedgerSelect3.FetchData()


            ' A null count is mapped to 0 before the reader is closed.
            If Me.GeneralLedgerSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                Me.recordCount = Me.GeneralLedgerSelect3.GetInt32(0)
            End If
            Me.GeneralLedgerSelect3.Close()

            Return recordCount

        End Function

        ''' <summary>
        ''' Filters the ledger on GLEntryCreatedBy through LoadByGLEntryCreatedBy with bounds 0 and
        ''' -1. Always returns 0.
        ''' </summary>
        Public Overridable Function FillByGLEntryCreatedBy(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLEntryCreatedBy As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillByGLEntryCreatedBy
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLEntryCreatedBy = gLEntryCreatedBy

                Me.LoadByGLEntryCreatedBy(0, -1)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function


        ''' <summary>
        ''' Paged form of FillByGLEntryCreatedBy, passing startRow and maxRows to
        ''' LoadByGLEntryCreatedBy.
        ''' </summary>
        Public Overridable Function FillPageByGLEntryCreatedBy(ByVal dataSet As vellaLix.MPBF.InvoiceDetailsDataSet, ByVal gLEntryCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoiceDetailsDataAdapter.FillPageByGLEntryCreatedBy
            ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
            Me.InitializeMembers()

            ' Open connection
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.InvoiceDetailsSet = dataSet
                Me.rowGeneralLedger = Me.InvoiceDetailsSet.GeneralLedger.NewGeneralLedgerRow()
                ' Load condition values
                Me.rowGeneralLedger.GLEntryCreatedBy = gLEntryCreatedBy

                Me.LoadByGLEntryCreatedBy(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Wraps GetInternalRecordCountByGLEntryCreatedBy with InitializeMembers and a Cleanup in
        ''' Finally.
        ''' </summary>
        Public Overridable Function GetRecordCountByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As Integer Implements IInvoiceDetailsDataAdapter.GetRecordCountByGLEntryCreatedBy
            Try
                ' Initialize all non-table specific members using lazy instantiation (on-demand instancing)
                Me.InitializeMembers()

                Return Me.GetInternalRecordCountByGLEntryCreatedBy(gLEntryCreatedBy)
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Counts ledger rows by GLEntryCreatedBy through cmGeneralLedgerSelect4, with an Int32
        ''' parameter set at position 0.
        ''' </summary>
        Private Function GetInternalRecordCountByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As Integer

            ' Open connection
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Get select command
            Me.cmGeneralLedgerSelect4 = Me.connDefault.GetCommand("SELECT COUNT(*) FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLEntryCreatedBy] = @GLEntryCreatedBy ", False)

            ' Set input parameters
            If Me.cmGeneralLedgerSelect4.IDbCommand.Parameters.Count = 0 Then
                Me.cmGeneralLedgerSelect4.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@GLEntryCreatedBy", DbType.Int32))
            End If
            Me.cmGeneralLedgerSelect4.SetParameter(0, gLEntryCreatedBy)

            ' Get datareader
            Me.GeneralLedgerSelect4 = Me.cmGeneralLedgerSelect4.FetchData()


            ' A null count is mapped to 0. Otherwise column 0 is read as an Int32 into
            ' recordCount, which is returned after the reader closes.
            If Me.GeneralLedgerSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                Me.recordCount = Me.GeneralLedgerSelect4.GetInt32(0)
            End If
            Me.GeneralLedgerSelect4.Close()

            Return recordCount

        End Function


    End Class
End Namespace
