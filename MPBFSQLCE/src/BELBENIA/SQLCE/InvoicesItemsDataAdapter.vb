' Reads and writes InvoicesItems rows in a SQL Server Compact database through the Deklarit data
' layer, and exposes them as an IDataAdapter over the typed InvoicesItemsDataSet. The fills open a
' scan joined to Items, which may be unfiltered or filtered by one GUID column, then page through
' the reader, derive price totals and add each row. Update writes every changed row in one
' transaction: it validates the row against Items and then inserts, updates or deletes it, raising
' Updating before and Updated after each statement. The private steps share one working row,
' rowInvoicesItems, so they must run in the order the public methods call them.
Imports System.Globalization
Imports System.Data.SqlServerCe
Imports System.Runtime.Serialization
Imports System.Reflection
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils


Namespace MPBF.SQLCE
    '''<summary>
    '''InvoicesItems Data Adapter
    '''</summary>
    Partial Public Class InvoicesItemsDataAdapter
        Implements System.Data.IDataAdapter, IInvoicesItemsDataAdapter

        ''' <summary>
        ''' Target dataset of the current call: the fills point it at the caller's dataset so loaded
        ''' rows land there directly, and Update sets it from its argument with TryCast.
        ''' </summary>
        Private InvoicesItemsSet As vellaLix.MPBF.InvoicesItemsDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection on every call; if it is still Nothing, Initialize takes
        ''' it from the thread's named data slot, so work can join a transaction stored on the same
        ''' thread.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Working row shared by all private steps: scans copy reader columns into it, checks and
        ''' writes bind their parameters from it, and CreateNewRowInvoicesitems replaces it after
        ''' each row is added to the table.
        ''' </summary>
        Private rowInvoicesItems As InvoicesItemsDataSet.InvoicesItemsRow

        ''' <summary>
        ''' Created on first use by GetFillParameters; a Value on its single InvoiceItemGUID
        ''' parameter switches the parameterless typed Fill to a single-row load.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter


        ''' <summary>
        ''' Column list of every scan query. ScanLoadInvoicesitems reads these columns by ordinal,
        ''' so 0 is InvoiceItemGUID, 7 is ConsultationTypeColour from Items, 10 is AccountGUID from
        ''' Items and 11 is InvoiceItemAppointmentGUID. Any change to this order must be mirrored
        ''' there.
        ''' </summary>
        Private ReadOnly m_SelectString43 As String = "TM1.[InvoiceItemGUID], TM1.[InvoiceItemSellPrice], TM1" & _
            ".[ItemDiscount], TM1.[ItemGSTAmount], TM1.[ItemQuantity], TM1.[InvoiceItemCode], " & _
            "TM1.[InvoiceItemDescription], T2.[ConsultationTypeColour], TM1.[GLGUID], TM1.[Ite" & _
            "mGUID], T2.[AccountGUID], TM1.[InvoiceItemAppointmentGUID] AS InvoiceItemAppointm" & _
            "entGUID"

        ''' <summary>
        ''' Builds a new empty typed dataset, resets per-call state and creates a new DataStore on
        ''' the configured connection string. Every fill, count and update call runs this first, and
        ''' Cleanup disposes the store afterwards.
        ''' </summary>
        Private Sub InitializeMembers()
            Me.InvoicesItemsSet = New InvoicesItemsDataSet

            Me.Initialize()
            Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' Set this before calling a fill or Update to run the work inside the caller's
        ''' transaction. Initialize only fills it when it is still Nothing, so an explicit value
        ''' takes precedence over the thread slot.
        ''' </summary>
        Public Property Transaction() As IDbTransaction Implements IInvoicesItemsDataAdapter.Transaction
            Get
                Return Me.daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                Me.daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Always reports Passthrough; assigned values are discarded.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Always reports Ignore; assigned values are discarded.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Returns a new empty collection on each access, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Returns the dataset's existing tables as an array without reading any schema from the
        ''' database; schemaType is not consulted.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            ' With 0 tables the upper bound is -1, which gives an empty array.
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

        ''' <summary>
        ''' Takes the key from the record's InvoiceItemGUID column, which must cast to Guid, and
        ''' delegates to the key overload, so a missing row raises InvoicesItemsNotFoundException.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet, ByVal dataRecord As IDataRecord) As Integer _

            Return Me.Fill(dataSet, CType(dataRecord("InvoiceItemGUID"), Guid))
        End Function

        ''' <summary>
        ''' Same as the IDataRecord overload, but for a DataRow that contains an InvoiceItemGUID
        ''' column.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet, ByVal dataRecord As DataRow) As Integer _

            Return Me.Fill(dataSet, CType(dataRecord("InvoiceItemGUID"), Guid))
        End Function

        ''' <summary>
        ''' Loads the row with this key and turns a not-found result into an exception whose message
        ''' is the 'inex' resource formatted with the localized table name. Returns 0 on success.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemGUID As System.Guid) As Integer _
            Implements IInvoicesItemsDataAdapter.Fill
            If Not Me.FillByInvoiceItemGUID(dataSet, invoiceItemGUID) Then ' throw an exception if row not found
                Throw New InvoicesItemsNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Invoices Items")))
            End If
            Return 0
        End Function

        Public Overridable Function Fill(ByVal dataSet As InvoicesItemsDataSet) As Integer _
            Implements IInvoicesItemsDataAdapter.Fill
            ' After GetFillParameters and a key set on it, this overload loads one row by key and
            ' throws if that row is absent, instead of loading the whole table.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' The value goes through its string form into the Guid constructor, so it may be a
                ' Guid or a string in Guid format; the key overload throws when the row is
                ' missing.
                Call Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))

            Else
                Try
                    ' Initialization and the connection sit inside the Try so that Cleanup
                    ' disposes the store even when the load fails.
                    Me.InitializeMembers()
                    Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                    InvoicesItemsSet = dataSet

                    ' Start row 0 and max -1 load every row of the joined scan. Rows whose
                    ' ItemGUID has no match in Items are not returned by the INNER JOIN.
                    Me.LoadChildInvoicesitems(0, -1)

                    ' Marks all loaded rows Unchanged, so a later Update does not write them back.
                    dataSet.AcceptChanges()
                Finally
                    Me.Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns True when the key matched a row. The result is read from RcdFound43, which
        ''' LoadDataInvoicesitems leaves at 1 whenever it added at least one row and at 0 when the
        ''' scan was empty.
        ''' </summary>
        Public Overridable Function FillByInvoiceItemGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemGUID As Guid) As Boolean Implements IInvoicesItemsDataAdapter.FillByInvoiceItemGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                ' This row is never added to the table itself. It only carries the key that
                ' ScanByInvoiceItemGUID binds, and ScanLoadInvoicesitems then overwrites it with
                ' the fetched columns before it is added.
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.InvoiceItemGUID = invoiceItemGUID

                Me.LoadByInvoiceItemGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            ' RcdFound43 is a field, so it is still readable after Cleanup has disposed the store.
            If Me.RcdFound43 = 0 Then
                Return False
            Else
                Return True
            End If
        End Function

        ''' <summary>
        ''' Loads every invoice item for one appointment, ordered by InvoiceItemGUID. No match
        ''' leaves the dataset unchanged and raises nothing; the return value is 0 either way.
        ''' </summary>
        Public Overridable Function FillByInvoiceItemAppointmentGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemAppointmentGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.FillByInvoiceItemAppointmentGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                ' The working row carries the appointment GUID that
                ' ScanByInvoiceItemAppointmentGUID binds as its filter.
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.InvoiceItemAppointmentGUID = invoiceItemAppointmentGUID

                Me.LoadByInvoiceItemAppointmentGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged form of the appointment fill: it skips startRow matching rows and then adds at
        ''' most maxRows. A maxRows of -1 means no limit.
        ''' </summary>
        Public Overridable Function FillPageByInvoiceItemAppointmentGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal invoiceItemAppointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPageByInvoiceItemAppointmentGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.InvoiceItemAppointmentGUID = invoiceItemAppointmentGUID

                Me.LoadByInvoiceItemAppointmentGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Counts matching rows in InvoicesItems alone, without the Items join. The count can
        ''' therefore exceed the rows a fill for the same GUID loads when some ItemGUID values have
        ''' no Items row.
        ''' </summary>
        Public Overridable Function GetRecordCountByInvoiceItemAppointmentGUID(ByVal invoiceItemAppointmentGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.GetRecordCountByInvoiceItemAppointmentGUID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountByInvoiceItemAppointmentGUID(invoiceItemAppointmentGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Relies on InvoicesItemsSelect1 having been set up by InitializeMembers through
        ''' dsDefault; it stores the result in recordCount and returns it.
        ''' </summary>
        Private Function GetInternalRecordCountByInvoiceItemAppointmentGUID(ByVal invoiceItemAppointmentGUID As Guid) As Integer
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


            Me.cmInvoicesItemsSelect1 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [InvoicesItems] WHERE [InvoiceItemAppointmentGUID] = ? ", False)
            ' The parameter is added only when the command has none, so a command that already
            ' carries parameters is not given a second one.
            If Me.cmInvoicesItemsSelect1.IDbCommand.Parameters.Count = 0 Then
                Me.cmInvoicesItemsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemAppointmentGUID", SqlDbType.UniqueIdentifier))
            End If
            Me.cmInvoicesItemsSelect1.SetParameterGuid(0, invoiceItemAppointmentGUID)
            Me.InvoicesItemsSelect1 = Me.cmInvoicesItemsSelect1.FetchData()
            ' A DBNull scalar is read as a count of 0.
            If InvoicesItemsSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = InvoicesItemsSelect1.GetInt32(0)
            End If
            InvoicesItemsSelect1.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Loads all invoice items that reference one Items row. Through the join they arrive with
        ''' that item's ConsultationTypeColour and AccountGUID filled in.
        ''' </summary>
        Public Overridable Function FillByItemGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal itemGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.FillByItemGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.ItemGUID = itemGUID

                Me.LoadByItemGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByItemGUID, with the same skip and limit rules as the other paged
        ''' fills.
        ''' </summary>
        Public Overridable Function FillPageByItemGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal itemGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPageByItemGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.ItemGUID = itemGUID

                Me.LoadByItemGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Each call initializes and disposes its own store, so counts and fills made by the same
        ''' adapter do not share a connection.
        ''' </summary>
        Public Overridable Function GetRecordCountByItemGUID(ByVal itemGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.GetRecordCountByItemGUID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountByItemGUID(itemGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountByItemGUID(ByVal itemGUID As Guid) As Integer
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


            ' Same count pattern as the appointment count, filtered on ItemGUID.
            Me.cmInvoicesItemsSelect2 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [InvoicesItems] WHERE [ItemGUID] = ? ", False)
            If Me.cmInvoicesItemsSelect2.IDbCommand.Parameters.Count = 0 Then
                Me.cmInvoicesItemsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
            End If
            Me.cmInvoicesItemsSelect2.SetParameterGuid(0, itemGUID)
            Me.InvoicesItemsSelect2 = Me.cmInvoicesItemsSelect2.FetchData()
            If InvoicesItemsSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = InvoicesItemsSelect2.GetInt32(0)
            End If
            InvoicesItemsSelect2.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Loads all invoice items posted to one GLGUID, ordered by InvoiceItemGUID.
        ''' </summary>
        Public Overridable Function FillByGLGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal gLGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.FillByGLGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.GLGUID = gLGUID

                Me.LoadByGLGUID(0, -1)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByGLGUID. For example, startRow 5 and maxRows 5 add the 6th to 10th
        ''' matching rows.
        ''' </summary>
        Public Overridable Function FillPageByGLGUID(ByVal dataSet As InvoicesItemsDataSet, ByVal gLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPageByGLGUID
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
                rowInvoicesItems.GLGUID = gLGUID

                Me.LoadByGLGUID(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Counts rows in InvoicesItems alone for this GLGUID, so items without an Items row are
        ''' included here but are not loaded by FillByGLGUID.
        ''' </summary>
        Public Overridable Function GetRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer Implements IInvoicesItemsDataAdapter.GetRecordCountByGLGUID
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCountByGLGUID(gLGUID)
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCountByGLGUID(ByVal gLGUID As Guid) As Integer
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


            ' Same count pattern as the appointment count, filtered on GLGUID.
            Me.cmInvoicesItemsSelect3 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [InvoicesItems] WHERE [GLGUID] = ? ", False)
            If Me.cmInvoicesItemsSelect3.IDbCommand.Parameters.Count = 0 Then
                Me.cmInvoicesItemsSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
            End If
            Me.cmInvoicesItemsSelect3.SetParameterGuid(0, gLGUID)
            Me.InvoicesItemsSelect3 = Me.cmInvoicesItemsSelect3.FetchData()
            If InvoicesItemsSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = InvoicesItemsSelect3.GetInt32(0)
            End If
            InvoicesItemsSelect3.Close()
            Return recordCount
        End Function
        ''' <summary> Implements the <see cref="IDataAdapter.Fill"/> method </summary>
        ''' <param name="dataSet">The dataset to be filled</param>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IInvoicesItemsDataAdapter.Fill
            ' A typed dataset is filled in place. Any other DataSet gets a temporary typed set
            ' whose contents are merged into it afterwards, so the caller receives the
            ' InvoicesItems table schema and rows.
            InvoicesItemsSet = TryCast(dataSet, InvoicesItemsDataSet)
            If Not (InvoicesItemsSet Is Nothing) Then
                Return Me.Fill(InvoicesItemsSet)
            Else
                InvoicesItemsSet = New InvoicesItemsDataSet
                Call Me.Fill(InvoicesItemsSet)
                dataSet.Merge(InvoicesItemsSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Loads one page of the whole joined table ordered by InvoiceItemGUID. For example,
        ''' startRow 20 and maxRows 10 add the 21st to 30th rows, or fewer when the table ends
        ''' earlier.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As InvoicesItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicesItemsDataAdapter.FillPage
            Me.InitializeMembers()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                InvoicesItemsSet = dataSet
                Me.LoadChildInvoicesitems(startRow, maxRows)

                dataSet.AcceptChanges()
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Counts every InvoicesItems row, including those with no matching Items row, which
        ''' FillPage does not return. A page total computed from this count can therefore be higher
        ''' than the number of rows that can be loaded.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IInvoicesItemsDataAdapter.GetRecordCount
            Try
                Me.InitializeMembers()
                Return Me.GetInternalRecordCount()
            Finally
                Me.Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount() As Integer
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


            ' Unfiltered count, so no parameter is bound.
            Me.cmInvoicesItemsSelect4 = Me.connDefault.GetNewCommand("SELECT COUNT(*) FROM [InvoicesItems] ", False)
            Me.InvoicesItemsSelect4 = Me.cmInvoicesItemsSelect4.FetchData()
            If InvoicesItemsSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = InvoicesItemsSelect4.GetInt32(0)
            End If
            InvoicesItemsSelect4.Close()
            Return recordCount
        End Function

        ''' <summary>
        ''' Returns the same array on every call, so a Value set on its element persists into later
        ''' Fill calls on this adapter.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IInvoicesItemsDataAdapter.GetFillParameters
            If Me.fillDataParameters Is Nothing Then
                Dim param1 As New SqlCeParameter("InvoiceItemGUID", SqlDbType.UniqueIdentifier)

                Me.fillDataParameters = New SqlCeParameter() {param1}
            End If
            Return Me.fillDataParameters
        End Function

        ''' <summary>
        ''' Writes every changed row of the typed dataset in one transaction and returns 0. A
        ''' DataSet of another type raises ArgumentException with the 'nulldset' resource.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update, IInvoicesItemsDataAdapter.Update
            Me.InitializeMembers()
            Me.InvoicesItemsSet = TryCast(dataSet, InvoicesItemsDataSet)
            ' The connection is obtained before the type check, which is why the Else branch also
            ' calls Cleanup.
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            If Not (Me.InvoicesItemsSet Is Nothing) Then ' dataSet is the right type
                Try
                    ' All statements of this call share this transaction, so a failure on any row
                    ' also undoes the rows written before it.
                    Me.connDefault.BeginTransaction()
                    For Each rowInvoicesItems As InvoicesItemsDataSet.InvoicesItemsRow In Me.InvoicesItemsSet.InvoicesItems ' Modified rows
                        ' Copied into the field because every helper below reads and writes the
                        ' current row through Me.rowInvoicesItems rather than through a parameter.
                        Me.rowInvoicesItems = rowInvoicesItems
                        ' Unchanged rows are skipped and cause no database round trip.
                        If Helpers.IsRowChanged(Me.rowInvoicesItems) Then
                            ' Update current row
                            ReadRowInvoicesitems()
                            ' The mode is chosen in order: Added, then deleted, then modified.
                            ' ReadRowInvoicesitems must run first because it sets _Gxremove and
                            ' may replace the working row with a copy of the deleted row.
                            If (Me.rowInvoicesItems.RowState = DataRowState.Added) Then
                                InsertInvoicesitems() ' Create record
                            ElseIf Me._Gxremove Then
                                Delete()
                            Else
                                UpdateInvoicesitems() ' Update record
                            End If
                        End If
                    Next
                    ' Pending changes are accepted only after every row has been written and
                    ' committed without an exception.
                    Me.connDefault.Commit()
                    ' Rows are marked Unchanged only after the commit. If any row fails, the
                    ' dataset keeps its pending changes.
                    dataSet.AcceptChanges()
                Catch ex As Exception ' Terminate if an error occurs
                    ' The rollback undoes every statement of this Update, and the exception is
                    ' passed on to the caller.
                    Me.connDefault.Rollback()
                    Throw (ex)
                Finally
                    Me.Cleanup()
                End Try
            Else
                Me.Cleanup()
                Throw New ArgumentException(resourceManager.GetString("nulldset"))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Computes the derived totals on the working row and then adds it to the table, so the row
        ''' is added with its totals already set.
        ''' </summary>
        Private Sub LoadRowInvoicesitems()
            Call OnLoadActionsInvoicesitems()
            Call AddRowInvoicesitems()
        End Sub


        ''' <summary>
        ''' Sets Gx_mode from the row state and captures the column values from before the change.
        ''' Modified or deleted rows supply their Original version; added rows supply their current
        ''' values, because an added DataRow has no Original version.
        ''' </summary>
        Private Sub ReadRowInvoicesitems()
            Gx_mode = Mode.FromRowState(Me.rowInvoicesItems.RowState)

            If (Me.rowInvoicesItems.RowState <> DataRowState.Added) Then
                Me.m__InvoiceItemSellPriceOriginal = Me.rowInvoicesItems("InvoiceItemSellPrice", DataRowVersion.Original)
                Me.m__ItemDiscountOriginal = Me.rowInvoicesItems("ItemDiscount", DataRowVersion.Original)
                Me.m__ItemGSTAmountOriginal = Me.rowInvoicesItems("ItemGSTAmount", DataRowVersion.Original)
                Me.m__ItemQuantityOriginal = Me.rowInvoicesItems("ItemQuantity", DataRowVersion.Original)
                Me.m__InvoiceItemCodeOriginal = Me.rowInvoicesItems("InvoiceItemCode", DataRowVersion.Original)
                Me.m__InvoiceItemDescriptionOriginal = Me.rowInvoicesItems("InvoiceItemDescription", DataRowVersion.Original)
                Me.m__GLGUIDOriginal = Me.rowInvoicesItems("GLGUID", DataRowVersion.Original)
                Me.m__ItemGUIDOriginal = Me.rowInvoicesItems("ItemGUID", DataRowVersion.Original)
                Me.m__InvoiceItemAppointmentGUIDOriginal = Me.rowInvoicesItems("InvoiceItemAppointmentGUID", DataRowVersion.Original)
            Else
                Me.m__InvoiceItemSellPriceOriginal = Me.rowInvoicesItems("InvoiceItemSellPrice")
                Me.m__ItemDiscountOriginal = Me.rowInvoicesItems("ItemDiscount")
                Me.m__ItemGSTAmountOriginal = Me.rowInvoicesItems("ItemGSTAmount")
                Me.m__ItemQuantityOriginal = Me.rowInvoicesItems("ItemQuantity")
                Me.m__InvoiceItemCodeOriginal = Me.rowInvoicesItems("InvoiceItemCode")
                Me.m__InvoiceItemDescriptionOriginal = Me.rowInvoicesItems("InvoiceItemDescription")
                Me.m__GLGUIDOriginal = Me.rowInvoicesItems("GLGUID")
                Me.m__ItemGUIDOriginal = Me.rowInvoicesItems("ItemGUID")
                Me.m__InvoiceItemAppointmentGUIDOriginal = Me.rowInvoicesItems("InvoiceItemAppointmentGUID")
            End If
            Me._Gxremove = (Me.rowInvoicesItems.RowState = DataRowState.Deleted)
            ' A deleted DataRow's current values can no longer be read. The working row therefore
            ' becomes the copy returned by DataSetUtil.CloneOriginalDataRow, from which Delete
            ' reads the key and ItemGUID.
            If Me._Gxremove Then
                rowInvoicesItems = CType(DataSetUtil.CloneOriginalDataRow(rowInvoicesItems), InvoicesItemsDataSet.InvoicesItemsRow)
            End If

        End Sub

        ''' <summary>
        ''' Fills the Items-derived columns and the totals for a row read by key. A missing Items
        ''' row leaves ConsultationTypeColour and AccountGUID as they were instead of throwing.
        ''' </summary>
        Private Sub LoadInvoicesitems()
            Dim cmItemsSelect61 As ReadWriteCommand

            cmItemsSelect61 = connDefault.GetNewCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WHERE [ItemGUID] = ? ", False)
            If cmItemsSelect61.IDbCommand.Parameters.Count = 0 Then
                cmItemsSelect61.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmItemsSelect61.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
            Dim ItemsSelect61 As IDataReader = cmItemsSelect61.FetchData()

            If cmItemsSelect61.HasMoreRows Then
                rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect61, 0)
                rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect61, 1)

            End If
            ItemsSelect61.Close()

            ' Worked example: sell price 100, discount 10, GST 9 and quantity 3 give net price 99,
            ' item total 297, sell total 300, discount total 30, price less discount 270 and GST
            ' total 27.
            rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount

            ' ItemTotal starts from the net price, so the discount is subtracted and GST added
            ' before multiplying by the quantity.
            If Not rowInvoicesItems.IsItemNettPriceNull Then rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
            ' The difference is taken only when both totals are set.
            If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull Then
                rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
            End If
            rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
        End Sub

        ''' <summary>
        ''' Same derivations as the load and check paths. They exist only in the dataset, because
        ''' none of these totals appears in the INSERT or UPDATE column lists.
        ''' </summary>
        Private Sub OnLoadActionsInvoicesitems()
            rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount

            If Not rowInvoicesItems.IsItemNettPriceNull Then rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
            If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull Then
                rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
            End If
            rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity
        End Sub

        ''' <summary>
        ''' Validates a row before insert or update. Its ItemGUID must exist in Items, whose
        ''' ConsultationTypeColour and AccountGUID are copied into the row; the totals are then
        ''' recomputed and empty GUIDs are rejected.
        ''' </summary>
        Private Sub CheckExtendedTableInvoicesitems()
            Dim cmItemsSelect31 As ReadWriteCommand

            cmItemsSelect31 = connDefault.GetNewCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WHERE [ItemGUID] = ? ", False)
            If cmItemsSelect31.IDbCommand.Parameters.Count = 0 Then
                cmItemsSelect31.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmItemsSelect31.SetParameterGuid(0, Me.rowInvoicesItems("ItemGUID"))
            Dim ItemsSelect31 As IDataReader = cmItemsSelect31.FetchData()

            ' Closes the reader before throwing ItemsForeignKeyNotFoundException. Because this
            ' lookup runs before the empty checks below, an empty ItemGUID is normally reported
            ' here rather than as EmptyNotAllowedException.
            If Not cmItemsSelect31.HasMoreRows Then
                ItemsSelect31.Close()
                Throw New ItemsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Items")))
            End If
            rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect31, 0)
            rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect31, 1)
            ItemsSelect31.Close()

            rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount

            If Not rowInvoicesItems.IsItemNettPriceNull Then rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
            If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull Then
                rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
            End If
            rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity

            ' Guid.Empty counts as missing for the key, the ledger and the item. The appointment
            ' GUID is not checked here and may be empty.
            If Guid.Empty.Equals(rowInvoicesItems.InvoiceItemGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Invoice Item GUID"))
            End If

            If Guid.Empty.Equals(rowInvoicesItems.GLGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
            End If

            If Guid.Empty.Equals(rowInvoicesItems.ItemGUID) Then
                Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Item GUID"))
            End If

        End Sub

        ''' <summary>
        ''' Called only after a write has reported a foreign key error, to find which reference
        ''' failed. Every path ends in a throw: GeneralLedgerForeignKeyNotFoundException or
        ''' AppointmentsForeignKeyNotFoundException when that lookup finds nothing, and the generic
        ''' ForeignKeyNotFoundException otherwise.
        ''' </summary>
        Private Sub CheckIntegrityErrorsInvoicesitems()
            Dim cmGeneralLedgerSelect111 As ReadWriteCommand

            cmGeneralLedgerSelect111 = connDefault.GetNewCommand("SELECT [GLGUID] FROM [GeneralLedger] WHERE [GLGUID] = ? ", False)
            If cmGeneralLedgerSelect111.IDbCommand.Parameters.Count = 0 Then
                cmGeneralLedgerSelect111.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
            End If
            cmGeneralLedgerSelect111.SetParameterGuid(0, Me.rowInvoicesItems("GLGUID"))
            Dim GeneralLedgerSelect111 As IDataReader = cmGeneralLedgerSelect111.FetchData()

            If Not cmGeneralLedgerSelect111.HasMoreRows Then
                GeneralLedgerSelect111.Close()
                Throw New GeneralLedgerForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("GeneralLedger")))
            End If
            GeneralLedgerSelect111.Close()

            ' The appointment reference is optional: a null or empty GUID skips its lookup.
            If Not Me.rowInvoicesItems.IsInvoiceItemAppointmentGUIDNull Then

                If Not (Guid.Empty.Equals(Me.rowInvoicesItems.InvoiceItemAppointmentGUID)) Then
                    Dim cmAppointmentsSelect181 As ReadWriteCommand

                    cmAppointmentsSelect181 = connDefault.GetNewCommand("SELECT [AppointmentGUID] AS InvoiceItemAppointmentGUID FROM [Appointments] WHERE [AppointmentGUID] = ? ", False)
                    If (cmAppointmentsSelect181.IDbCommand.Parameters.Count = 0) Then
                        cmAppointmentsSelect181.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemAppointmentGUID", SqlDbType.UniqueIdentifier))
                    End If
                    cmAppointmentsSelect181.SetParameterGuid(0, Me.rowInvoicesItems("InvoiceItemAppointmentGUID"))
                    Dim AppointmentsSelect181 As IDataReader = cmAppointmentsSelect181.FetchData()

                    If (Not cmAppointmentsSelect181.HasMoreRows) Then
                        If Not Me.rowInvoicesItems.InvoiceItemAppointmentGUID.Equals(Guid.Empty) Then
                            AppointmentsSelect181.Close()
                            Throw New AppointmentsForeignKeyNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Appointments")))
                        End If
                    End If
                    AppointmentsSelect181.Close()
                End If
            End If
            ' Reached when both lookups found their rows, so the generic 'refinterror' exception
            ' is raised.
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        ''' <summary>
        ''' Implements GetByPrimaryKey Protocol
        ''' </summary>
        Private Sub GetByPrimaryKey()
            ' Reads one row by InvoiceItemGUID from InvoicesItems alone and sets RcdFound43 to 1
            ' or 0. On a hit, LoadInvoicesitems fills in the Items columns and the totals.
            Dim cmInvoicesItemsSelect5 As ReadWriteCommand
            cmInvoicesItemsSelect5 = connDefault.GetNewCommand("SELECT [InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [ItemGSTAmount]," & _
                " [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [GLGUID], [Item" & _
                "GUID], [InvoiceItemAppointmentGUID] AS InvoiceItemAppointmentGUID FROM [Invoic" & _
                "esItems] WHERE [InvoiceItemGUID] = ? ", False)
            If cmInvoicesItemsSelect5.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmInvoicesItemsSelect5.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
            Dim InvoicesItemsSelect5 As IDataReader = cmInvoicesItemsSelect5.FetchData()

            If cmInvoicesItemsSelect5.HasMoreRows Then
                RcdFound43 = 1
                rowInvoicesItems("InvoiceItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect5, 0)
                rowInvoicesItems("InvoiceItemSellPrice") = dsDefault.Db.GetDecimal(InvoicesItemsSelect5, 1)
                rowInvoicesItems("ItemDiscount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect5, 2)
                rowInvoicesItems("ItemGSTAmount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect5, 3)
                rowInvoicesItems("ItemQuantity") = dsDefault.Db.GetInt32(InvoicesItemsSelect5, 4)
                rowInvoicesItems("InvoiceItemCode") = dsDefault.Db.GetString(InvoicesItemsSelect5, 5)
                rowInvoicesItems("InvoiceItemDescription") = dsDefault.Db.GetString(InvoicesItemsSelect5, 6)
                rowInvoicesItems("GLGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect5, 7)
                rowInvoicesItems("ItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect5, 8)
                rowInvoicesItems("InvoiceItemAppointmentGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect5, 9)
                ' Gx_mode is switched to Select for the load and then restored from sMode43, so
                ' the caller's statement mode is unchanged afterwards.
                Me.sMode43 = Gx_mode
                Gx_mode = System.Data.StatementType.Select
                Call Me.LoadInvoicesitems()
                Gx_mode = Me.sMode43
            Else
                RcdFound43 = 0
            End If

            InvoicesItemsSelect5.Close()

        End Sub

        ''' <summary>
        ''' Steps in order: validate and fill Items data, raise Updating with the current mode,
        ''' insert, turn duplicate and foreign key errors into exceptions, raise Updated, then reset
        ''' IsModified. A throw at any step leaves the Update transaction to roll back.
        ''' </summary>
        Private Sub InsertInvoicesitems()

            Dim cmInvoicesItemsInsert5 As ReadWriteCommand

            Call Me.CheckExtendedTableInvoicesitems()

            Call Me.AfterConfirmInvoicesitems()
            cmInvoicesItemsInsert5 = connDefault.GetNewCommand("INSERT INTO [InvoicesItems] ([InvoiceItemGUID], [InvoiceItemSellPrice], [ItemDiscount], [Item" & _
                "GSTAmount], [ItemQuantity], [InvoiceItemCode], [InvoiceItemDescription], [GLGUID], [" & _
                "ItemGUID], [InvoiceItemAppointmentGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
            If cmInvoicesItemsInsert5.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemGUID", SqlDbType.UniqueIdentifier))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemSellPrice", SqlDbType.Money))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("ItemDiscount", SqlDbType.Money))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGSTAmount", SqlDbType.Money))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("ItemQuantity", SqlDbType.Int))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemCode", SqlDbType.NVarChar, 50))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemDescription", SqlDbType.NVarChar, 250))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
                cmInvoicesItemsInsert5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemAppointmentGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Adds the duplicate key and foreign key bits to the mask so that the checks below can
            ' read DupKey and ForeignKeyError after ExecuteStmt.
            cmInvoicesItemsInsert5.ErrorMask = cmInvoicesItemsInsert5.ErrorMask Or ErrorMask.ErrDupKey Or ErrorMask.ErrForeignKey
            ' Parameter indexes follow the INSERT column order, from 0 for the key to 9 for the
            ' appointment GUID.
            cmInvoicesItemsInsert5.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
            cmInvoicesItemsInsert5.SetParameter(1, rowInvoicesItems("InvoiceItemSellPrice"))
            cmInvoicesItemsInsert5.SetParameter(2, rowInvoicesItems("ItemDiscount"))
            cmInvoicesItemsInsert5.SetParameter(3, rowInvoicesItems("ItemGSTAmount"))
            cmInvoicesItemsInsert5.SetParameter(4, rowInvoicesItems("ItemQuantity"))
            cmInvoicesItemsInsert5.SetParameter(5, rowInvoicesItems("InvoiceItemCode"))
            cmInvoicesItemsInsert5.SetParameter(6, rowInvoicesItems("InvoiceItemDescription"))
            cmInvoicesItemsInsert5.SetParameterGuid(7, rowInvoicesItems("GLGUID"))
            cmInvoicesItemsInsert5.SetParameterGuid(8, rowInvoicesItems("ItemGUID"))
            cmInvoicesItemsInsert5.SetParameterGuid(9, Me.rowInvoicesItems("InvoiceItemAppointmentGUID"))
            cmInvoicesItemsInsert5.ExecuteStmt()
            ' A duplicate InvoiceItemGUID raises InvoicesItemsDuplicateKeyException with the
            ' 'noupdate' resource.
            If (cmInvoicesItemsInsert5.DupKey) Then
                Throw New InvoicesItemsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If

            ' CheckIntegrityErrorsInvoicesitems always throws, so Updated is raised only for an
            ' insert without a reported error.
            If (cmInvoicesItemsInsert5.ForeignKeyError) Then
                Call Me.CheckIntegrityErrorsInvoicesitems()
            End If

            OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems, StatementType.Insert))

            EndLevelInvoicesitems()
        End Sub

        ''' <summary>
        ''' Same validation and event order as the insert, matched on InvoiceItemGUID. Only foreign
        ''' key errors are masked, and the key is absent from the SET list.
        ''' </summary>
        Private Sub UpdateInvoicesitems()
            Dim cmInvoicesItemsUpdate4 As ReadWriteCommand

            Call Me.CheckExtendedTableInvoicesitems()

            Call Me.AfterConfirmInvoicesitems()
            cmInvoicesItemsUpdate4 = connDefault.GetNewCommand("UPDATE [InvoicesItems] SET [InvoiceItemSellPrice]=?, [ItemDiscount]=?, [ItemG" & _
                "STAmount]=?, [ItemQuantity]=?, [InvoiceItemCode]=?, [InvoiceItemDescription]=?, [" & _
                "GLGUID]=?, [ItemGUID]=?, [InvoiceItemAppointmentGUID]=?  WHERE [InvoiceItemGUID] " & _
                "= ?", False)
            If cmInvoicesItemsUpdate4.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemSellPrice", SqlDbType.Money))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("ItemDiscount", SqlDbType.Money))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGSTAmount", SqlDbType.Money))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("ItemQuantity", SqlDbType.Int))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemCode", SqlDbType.NVarChar, 50))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemDescription", SqlDbType.NVarChar, 250))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemAppointmentGUID", SqlDbType.UniqueIdentifier))
                cmInvoicesItemsUpdate4.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmInvoicesItemsUpdate4.ErrorMask = cmInvoicesItemsUpdate4.ErrorMask Or ErrorMask.ErrForeignKey
            cmInvoicesItemsUpdate4.SetParameter(0, rowInvoicesItems("InvoiceItemSellPrice"))
            cmInvoicesItemsUpdate4.SetParameter(1, rowInvoicesItems("ItemDiscount"))
            cmInvoicesItemsUpdate4.SetParameter(2, rowInvoicesItems("ItemGSTAmount"))
            cmInvoicesItemsUpdate4.SetParameter(3, rowInvoicesItems("ItemQuantity"))
            cmInvoicesItemsUpdate4.SetParameter(4, rowInvoicesItems("InvoiceItemCode"))
            cmInvoicesItemsUpdate4.SetParameter(5, rowInvoicesItems("InvoiceItemDescription"))
            cmInvoicesItemsUpdate4.SetParameterGuid(6, rowInvoicesItems("GLGUID"))
            cmInvoicesItemsUpdate4.SetParameterGuid(7, rowInvoicesItems("ItemGUID"))
            cmInvoicesItemsUpdate4.SetParameterGuid(8, Me.rowInvoicesItems("InvoiceItemAppointmentGUID"))
            ' The key binds last, to match the placeholder in the WHERE clause at the end of the
            ' statement.
            cmInvoicesItemsUpdate4.SetParameterGuid(9, rowInvoicesItems("InvoiceItemGUID"))
            cmInvoicesItemsUpdate4.ExecuteStmt()
            If (cmInvoicesItemsUpdate4.ForeignKeyError) Then
                Call Me.CheckIntegrityErrorsInvoicesitems()
            End If

            OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems, StatementType.Update))

            EndLevelInvoicesitems()
        End Sub

        ''' <summary>
        ''' Runs on the working row prepared by ReadRowInvoicesitems for a deleted row. It refreshes
        ''' the Items data and totals, raises Updating with mode Delete, deletes by key, raises
        ''' Updated, and then calls Delete on the working row.
        ''' </summary>
        Private Sub Delete()
            Me.Gx_mode = StatementType.Delete
            ' Refreshing first lets Updating handlers see the Items columns and totals of the row
            ' being deleted.
            Call Me.OnDeleteControlsInvoicesitems()
            Call Me.AfterConfirmInvoicesitems()
            Dim cmInvoicesItemsDelete5 As ReadWriteCommand
            cmInvoicesItemsDelete5 = connDefault.GetNewCommand("DELETE FROM [InvoicesItems]  WHERE [InvoiceItemGUID] = ?", False)
            If cmInvoicesItemsDelete5.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsDelete5.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmInvoicesItemsDelete5.ErrorMask = cmInvoicesItemsDelete5.ErrorMask Or ErrorMask.ErrForeignKey
            cmInvoicesItemsDelete5.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
            cmInvoicesItemsDelete5.ExecuteStmt()

            OnInvoicesItemsUpdated(New InvoicesItemsEventArgs(rowInvoicesItems, StatementType.Delete))

            rowInvoicesItems.Delete()
            Me.sMode43 = Gx_mode
            Me.Gx_mode = StatementType.Delete
            Me.EndLevelInvoicesitems()
            Me.Gx_mode = Me.sMode43
        End Sub

        ''' <summary>
        ''' Unlike the insert and update check, a missing Items row does not throw here, so a row
        ''' can still be deleted when its item is gone.
        ''' </summary>
        Private Sub OnDeleteControlsInvoicesitems()
            Dim cmItemsSelect52 As ReadWriteCommand

            cmItemsSelect52 = connDefault.GetNewCommand("SELECT [ConsultationTypeColour], [AccountGUID] FROM [Items] WHERE [ItemGUID] = ? ", False)
            If cmItemsSelect52.IDbCommand.Parameters.Count = 0 Then
                cmItemsSelect52.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmItemsSelect52.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
            Dim ItemsSelect52 As IDataReader = cmItemsSelect52.FetchData()

            If cmItemsSelect52.HasMoreRows Then
                rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(ItemsSelect52, 0)
                rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(ItemsSelect52, 1)

            End If
            ItemsSelect52.Close()

            rowInvoicesItems.ItemNettPrice = rowInvoicesItems.InvoiceItemSellPrice - rowInvoicesItems.ItemDiscount + rowInvoicesItems.ItemGSTAmount

            rowInvoicesItems.InvoiceItemSellPriceTotal = rowInvoicesItems.InvoiceItemSellPrice * rowInvoicesItems.ItemQuantity

            rowInvoicesItems.ItemDiscountTotal = rowInvoicesItems.ItemDiscount * rowInvoicesItems.ItemQuantity
            If Not rowInvoicesItems.IsInvoiceItemSellPriceTotalNull AndAlso Not rowInvoicesItems.IsItemDiscountTotalNull Then
                rowInvoicesItems.ItemSellPriceLessDiscount = rowInvoicesItems.InvoiceItemSellPriceTotal - rowInvoicesItems.ItemDiscountTotal
            End If
            rowInvoicesItems.ItemGSTAmountTotal = rowInvoicesItems.ItemGSTAmount * rowInvoicesItems.ItemQuantity

            If Not rowInvoicesItems.IsItemNettPriceNull Then rowInvoicesItems.ItemTotal = rowInvoicesItems.ItemNettPrice * rowInvoicesItems.ItemQuantity
        End Sub

        ''' <summary>
        ''' Resets the modified flag after each written row.
        ''' </summary>
        Private Sub EndLevelInvoicesitems()
            Me.IsModified = 0
        End Sub

        ''' <summary>
        ''' Opens the joined scan for one InvoiceItemGUID. Skipping and limiting are done afterwards
        ''' by LoadDataInvoicesitems over the open reader.
        ''' </summary>
        Private Sub ScanByInvoiceItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = " WHERE TM1.[InvoiceItemGUID] = ?"
            Dim commandText As String
            ' The INNER JOIN drops invoice items whose ItemGUID has no Items row, and ORDER BY
            ' InvoiceItemGUID keeps pages in a fixed order.
            commandText = ("SELECT " _
                        + ("" + (Me.m_SelectString43 + ("" _
                        + ("  FROM ([InvoicesItems] TM1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = TM" _
                        + ("1.[ItemGUID])" + (Me.m_WhereString + ("  ORDER BY TM1.[InvoiceItemGUID] "))))))))
            cmInvoicesItemsSelect6 = Me.connDefault.GetNewCommand(commandText, False)
            If cmInvoicesItemsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemGUID", SqlDbType.UniqueIdentifier))
            End If
            ' The filter value comes from the working row that FillByInvoiceItemGUID prepared.
            cmInvoicesItemsSelect6.SetParameterGuid(0, rowInvoicesItems("InvoiceItemGUID"))
            Me.InvoicesItemsSelect6 = cmInvoicesItemsSelect6.FetchData()

            ' Cleared before loading, so that it stays 0 when the reader returns no row.
            Me.RcdFound43 = 0
            ScanLoadInvoicesitems()
        End Sub

        ''' <summary>
        ''' Same scan as ScanByInvoiceItemGUID, filtered on the appointment GUID that the calling
        ''' fill placed in the working row.
        ''' </summary>
        Private Sub ScanByInvoiceItemAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = " WHERE TM1.[InvoiceItemAppointmentGUID] = ?"
            Dim commandText As String
            commandText = ("SELECT " _
                        + ("" + (Me.m_SelectString43 + ("" _
                        + ("  FROM ([InvoicesItems] TM1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = TM" _
                        + ("1.[ItemGUID])" + (Me.m_WhereString + ("  ORDER BY TM1.[InvoiceItemGUID] "))))))))
            cmInvoicesItemsSelect6 = Me.connDefault.GetNewCommand(commandText, False)
            If cmInvoicesItemsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("InvoiceItemAppointmentGUID", SqlDbType.UniqueIdentifier))
            End If
            cmInvoicesItemsSelect6.SetParameterGuid(0, rowInvoicesItems("InvoiceItemAppointmentGUID"))
            Me.InvoicesItemsSelect6 = cmInvoicesItemsSelect6.FetchData()

            Me.RcdFound43 = 0
            ScanLoadInvoicesitems()
        End Sub

        ''' <summary>
        ''' Same scan, filtered on the ItemGUID from the working row.
        ''' </summary>
        Private Sub ScanByItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = " WHERE TM1.[ItemGUID] = ?"
            Dim commandText As String
            commandText = ("SELECT " _
                        + ("" + (Me.m_SelectString43 + ("" _
                        + ("  FROM ([InvoicesItems] TM1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = TM" _
                        + ("1.[ItemGUID])" + (Me.m_WhereString + ("  ORDER BY TM1.[InvoiceItemGUID] "))))))))
            cmInvoicesItemsSelect6 = Me.connDefault.GetNewCommand(commandText, False)
            If cmInvoicesItemsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ItemGUID", SqlDbType.UniqueIdentifier))
            End If
            cmInvoicesItemsSelect6.SetParameterGuid(0, rowInvoicesItems("ItemGUID"))
            Me.InvoicesItemsSelect6 = cmInvoicesItemsSelect6.FetchData()

            Me.RcdFound43 = 0
            ScanLoadInvoicesitems()
        End Sub

        ''' <summary>
        ''' Same scan, filtered on the GLGUID from the working row.
        ''' </summary>
        Private Sub ScanByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = " WHERE TM1.[GLGUID] = ?"
            Dim commandText As String
            commandText = ("SELECT " _
                        + ("" + (Me.m_SelectString43 + ("" _
                        + ("  FROM ([InvoicesItems] TM1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = TM" _
                        + ("1.[ItemGUID])" + (Me.m_WhereString + ("  ORDER BY TM1.[InvoiceItemGUID] "))))))))
            cmInvoicesItemsSelect6 = Me.connDefault.GetNewCommand(commandText, False)
            If cmInvoicesItemsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmInvoicesItemsSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
            End If
            cmInvoicesItemsSelect6.SetParameterGuid(0, rowInvoicesItems("GLGUID"))
            Me.InvoicesItemsSelect6 = cmInvoicesItemsSelect6.FetchData()

            Me.RcdFound43 = 0
            ScanLoadInvoicesitems()
        End Sub

        ''' <summary>
        ''' Unfiltered scan used by Fill and FillPage. m_WhereString is emptied so the statement has
        ''' no WHERE clause.
        ''' </summary>
        Private Sub ScanStartInvoicesitems(ByVal startRow As Integer, ByVal maxRows As Integer)
            Me.m_WhereString = ""
            Dim commandText As String
            commandText = ("SELECT " _
                        + ("" + (Me.m_SelectString43 + ("" _
                        + ("  FROM ([InvoicesItems] TM1 INNER JOIN [Items] T2 ON T2.[ItemGUID] = TM" _
                        + ("1.[ItemGUID])" + (Me.m_WhereString + ("  ORDER BY TM1.[InvoiceItemGUID] "))))))))
            cmInvoicesItemsSelect6 = Me.connDefault.GetNewCommand(commandText, False)
            Me.InvoicesItemsSelect6 = cmInvoicesItemsSelect6.FetchData()

            Me.RcdFound43 = 0
            ScanLoadInvoicesitems()
        End Sub

        ''' <summary>
        ''' Advances the reader, records whether a row is there, and copies that row into the
        ''' working row.
        ''' </summary>
        Private Sub ScanNextInvoicesitems()
            cmInvoicesItemsSelect6.HasMoreRows = Me.InvoicesItemsSelect6.Read()

            Me.RcdFound43 = 0
            ScanLoadInvoicesitems()
        End Sub

        ''' <summary>
        ''' Advances past a row without copying it, to skip the first startRow rows of a page.
        ''' </summary>
        Private Sub SkipNextInvoicesitems()
            cmInvoicesItemsSelect6.HasMoreRows = Me.InvoicesItemsSelect6.Read()

            Me.RcdFound43 = 0
            If cmInvoicesItemsSelect6.HasMoreRows Then
                Me.RcdFound43 = 1
            End If
        End Sub

        ''' <summary>
        ''' Copies the reader's current row into the working row by ordinal and sets RcdFound43 to
        ''' 1. With no current row it changes nothing, so RcdFound43 keeps the 0 its callers set.
        ''' </summary>
        Private Sub ScanLoadInvoicesitems()
            Gx_mode = System.Data.StatementType.Select
            If cmInvoicesItemsSelect6.HasMoreRows Then
                Me.RcdFound43 = 1
                rowInvoicesItems("InvoiceItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect6, 0)
                rowInvoicesItems("InvoiceItemSellPrice") = dsDefault.Db.GetDecimal(InvoicesItemsSelect6, 1)
                rowInvoicesItems("ItemDiscount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect6, 2)
                rowInvoicesItems("ItemGSTAmount") = dsDefault.Db.GetDecimal(InvoicesItemsSelect6, 3)
                rowInvoicesItems("ItemQuantity") = dsDefault.Db.GetInt32(InvoicesItemsSelect6, 4)
                rowInvoicesItems("InvoiceItemCode") = dsDefault.Db.GetString(InvoicesItemsSelect6, 5)
                rowInvoicesItems("InvoiceItemDescription") = dsDefault.Db.GetString(InvoicesItemsSelect6, 6)
                rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(InvoicesItemsSelect6, 7)
                rowInvoicesItems("GLGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect6, 8)
                rowInvoicesItems("ItemGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect6, 9)
                rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect6, 10)
                rowInvoicesItems("InvoiceItemAppointmentGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect6, 11)

                rowInvoicesItems("ConsultationTypeColour") = dsDefault.Db.GetInt32(InvoicesItemsSelect6, 7)
                rowInvoicesItems("AccountGUID") = dsDefault.Db.GetGuidNE(InvoicesItemsSelect6, 10)

            End If
        End Sub

        ''' <summary>
        ''' LoadDataInvoicesitems calls this on every path, including empty results, so the scan
        ''' reader is always closed after a load.
        ''' </summary>
        Private Sub ScanEndInvoicesitems()
            InvoicesItemsSelect6.Close()
        End Sub

        ''' <summary>
        ''' Raises Updating with the current Gx_mode before a write. An exception from a handler
        ''' stops the write and, inside Update, rolls back the transaction.
        ''' </summary>
        Private Sub AfterConfirmInvoicesitems()
            OnInvoicesItemsUpdating(New InvoicesItemsEventArgs(rowInvoicesItems, Gx_mode))
        End Sub

        ''' <summary>
        ''' Hands out a fresh detached row, so the row just added to the table is not overwritten by
        ''' the next scan.
        ''' </summary>
        Private Sub CreateNewRowInvoicesitems()
            rowInvoicesItems = InvoicesItemsSet.InvoicesItems.NewInvoicesItemsRow
        End Sub

        ''' <summary>
        ''' Loads a page of the unfiltered scan with load notifications suspended. The dataset's
        ''' EnforceConstraints value is captured first and put back afterwards.
        ''' </summary>
        Private Sub LoadChildInvoicesitems(ByVal startRow As Integer, ByVal maxRows As Integer)
            CreateNewRowInvoicesitems()

            Dim currentEnforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
            InvoicesItemsSet.InvoicesItems.BeginLoadData()

            Me.ScanStartInvoicesitems(startRow, maxRows)
            Me.LoadDataInvoicesitems(startRow, maxRows)

            InvoicesItemsSet.InvoicesItems.EndLoadData()
            InvoicesItemsSet.EnforceConstraints = currentEnforceConstraints
        End Sub

        ''' <summary>
        ''' Skips startRow rows, then adds rows until maxRows have been added or the reader ends.
        ''' With 6 rows, startRow 2 and maxRows 3, two SkipNext calls pass rows 1 and 2, row 3 is
        ''' copied, and the loop adds rows 3, 4 and 5 before counter reaches 3.
        ''' </summary>
        Private Sub LoadDataInvoicesitems(ByVal startRow As Integer, ByVal maxRows As Integer)
            While (Me.RcdFound43 <> 0 AndAlso startRow > 0)
                Me.SkipNextInvoicesitems()
                startRow = startRow - 1
            End While
            Dim counter As Integer = 0
            If Me.RcdFound43 <> 0 Then
                Me.ScanLoadInvoicesitems()

                ' maxRows -1 never equals counter, so every remaining row is added; maxRows 0 adds
                ' none.
                While (Me.RcdFound43 <> 0 AndAlso counter <> maxRows)
                    counter = counter + 1
                    Me.LoadRowInvoicesitems()
                    CreateNewRowInvoicesitems()

                    Me.ScanNextInvoicesitems()
                End While
            End If
            ' The last ScanNext leaves RcdFound43 at 0 when the reader ends, so it is set back to
            ' 1 if anything was added. FillByInvoiceItemGUID depends on this for its result.
            If counter > 0 Then
                Me.RcdFound43 = 1
            End If

            Me.ScanEndInvoicesitems()
        End Sub

        ''' <summary>
        ''' Unlike LoadChildInvoicesitems, this does not create a new working row first, because the
        ''' scan reads its filter value from the row the caller prepared.
        ''' </summary>
        Private Sub LoadByInvoiceItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim currentEnforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
            InvoicesItemsSet.InvoicesItems.BeginLoadData()

            Me.ScanByInvoiceItemGUID(startRow, maxRows)
            Me.LoadDataInvoicesitems(startRow, maxRows)

            InvoicesItemsSet.InvoicesItems.EndLoadData()
            InvoicesItemsSet.EnforceConstraints = currentEnforceConstraints
        End Sub

        ''' <summary>
        ''' Loads rows for the GLGUID held in the working row, with the same constraint handling as
        ''' LoadChildInvoicesitems.
        ''' </summary>
        Private Sub LoadByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim currentEnforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
            InvoicesItemsSet.InvoicesItems.BeginLoadData()

            Me.ScanByGLGUID(startRow, maxRows)
            Me.LoadDataInvoicesitems(startRow, maxRows)

            InvoicesItemsSet.InvoicesItems.EndLoadData()
            InvoicesItemsSet.EnforceConstraints = currentEnforceConstraints
        End Sub

        ''' <summary>
        ''' Loads rows for the ItemGUID held in the working row.
        ''' </summary>
        Private Sub LoadByItemGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim currentEnforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
            InvoicesItemsSet.InvoicesItems.BeginLoadData()

            Me.ScanByItemGUID(startRow, maxRows)
            Me.LoadDataInvoicesitems(startRow, maxRows)

            InvoicesItemsSet.InvoicesItems.EndLoadData()
            InvoicesItemsSet.EnforceConstraints = currentEnforceConstraints
        End Sub

        ''' <summary>
        ''' Loads rows for the appointment GUID held in the working row.
        ''' </summary>
        Private Sub LoadByInvoiceItemAppointmentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim currentEnforceConstraints As Boolean = InvoicesItemsSet.EnforceConstraints
            InvoicesItemsSet.InvoicesItems.BeginLoadData()

            Me.ScanByInvoiceItemAppointmentGUID(startRow, maxRows)
            Me.LoadDataInvoicesitems(startRow, maxRows)

            InvoicesItemsSet.InvoicesItems.EndLoadData()
            InvoicesItemsSet.EnforceConstraints = currentEnforceConstraints
        End Sub


        ''' <summary>
        ''' The row added here is the working row. CreateNewRowInvoicesitems is called after each
        ''' add, so the next scan fills a different row.
        ''' </summary>
        Private Sub AddRowInvoicesitems()
            InvoicesItemsSet.InvoicesItems.AddInvoicesItemsRow(rowInvoicesItems)
        End Sub

        ''' <summary>
        ''' Raised after each insert, update or delete statement has run, with the working row and
        ''' the statement type.
        ''' </summary>
        Public Event InvoicesItemsUpdated As InvoicesItemsUpdateEventHandler

        Private Sub OnInvoicesItemsUpdated(ByVal e As InvoicesItemsEventArgs)
            If Not (InvoicesItemsUpdatedEvent Is Nothing) Then
                RaiseEvent InvoicesItemsUpdated(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Raised before each write with the working row and the current mode. Handlers run inside
        ''' the Update transaction.
        ''' </summary>
        Public Event InvoicesItemsUpdating As InvoicesItemsUpdateEventHandler

        Private Sub OnInvoicesItemsUpdating(ByVal e As InvoicesItemsEventArgs)
            If Not (InvoicesItemsUpdatingEvent Is Nothing) Then
                RaiseEvent InvoicesItemsUpdating(Me, e)
            End If
        End Sub

        ''' <summary>
        ''' Disposes the DataStore created by InitializeMembers. Each public call that creates a
        ''' store ends here, so no store stays open between calls.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets per-call state. The original-value fields get placeholder objects until
        ''' ReadRowInvoicesitems fills them.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
            RcdFound43 = 0
            scmdbuf = ""
            recordCount = 0
            _Gxremove = False
            Me.m__InvoiceItemSellPriceOriginal = New Object
            Me.m__ItemDiscountOriginal = New Object
            Me.m__ItemGSTAmountOriginal = New Object
            Me.m__ItemQuantityOriginal = New Object
            Me.m__InvoiceItemCodeOriginal = New Object
            Me.m__InvoiceItemDescriptionOriginal = New Object
            Me.m__GLGUIDOriginal = New Object
            Me.m__ItemGUIDOriginal = New Object
            Me.m__InvoiceItemAppointmentGUIDOriginal = New Object
            IsModified = 0
            Me.m_WhereString = ""
            ' A transaction is taken from the thread's named data slot only when none is set; if
            ' the slot is empty, the property stays Nothing.
            If (Transaction Is Nothing) Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' Carries the affected row and statement type to Updating and Updated handlers. For a
        ''' delete, the row is the copy made by ReadRowInvoicesitems.
        ''' </summary>
        Public Class InvoicesItemsEventArgs
            Inherits EventArgs

            Private m_statementType As StatementType
            Private m_dataRow As InvoicesItemsDataSet.InvoicesItemsRow

            Public Sub New(ByVal row As InvoicesItemsDataSet.InvoicesItemsRow, ByVal statementType As StatementType)
                m_dataRow = row
                m_statementType = statementType
            End Sub

            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property

            ''' <summary>
            ''' Can be set, but the adapter does not read the row back after raising the event, so
            ''' the write still uses the adapter's working row.
            ''' </summary>
            Public Property Row() As InvoicesItemsDataSet.InvoicesItemsRow
                Get
                    Return m_dataRow
                End Get
                Set(ByVal Value As InvoicesItemsDataSet.InvoicesItemsRow)
                    m_dataRow = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' Exception thrown when InvoicesItems is not found by a primary (unique) key
        ''' </summary>

        <Serializable()> _
        Public Class InvoicesItemsNotFoundException
            Inherits Deklarit.DataNotFoundException

            ''' <summary>
            ''' Raised by the key Fill overloads when the key matches no row.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Serialization constructor, so this Serializable exception can be rebuilt when it is
            ''' deserialized.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Exception thrown when a foreign key is not found in Items table
        ''' </summary>

        <Serializable()>
        Public Class ItemsForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            ''' <summary>
            ''' Raised by CheckExtendedTableInvoicesitems when the row's ItemGUID has no Items row.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            ''' <summary>
            ''' Serialization constructor used when the exception is deserialized.
            ''' </summary>
            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Exception thrown when a foreign key is not found in GeneralLedger table
        ''' </summary>

        <Serializable()>
        Public Class GeneralLedgerForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            ''' <summary>
            ''' Raised by CheckIntegrityErrorsInvoicesitems when the row's GLGUID is not found in
            ''' GeneralLedger.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Exception thrown when a foreign key is not found in Appointments table
        ''' </summary>

        <Serializable()>
        Public Class AppointmentsForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            ''' <summary>
            ''' Raised when a non-empty InvoiceItemAppointmentGUID has no Appointments row.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Generic exception thrown when a foreign key not found
        ''' </summary>

        <Serializable()> _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException

            ''' <summary>
            ''' Raised when a write reported a foreign key error that neither the ledger lookup nor
            ''' the appointment lookup accounts for.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        ''' <summary>
        ''' Exception thrown when a InvoicesItems with the same primary (unique) key
        ''' already exists 
        ''' </summary>

        <Serializable()> _
        Public Class InvoicesItemsDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException

            ''' <summary>
            ''' Raised by InsertInvoicesitems when the database reports a duplicate InvoiceItemGUID.
            ''' </summary>
            Public Sub New()
                MyBase.New()
            End Sub

            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub

            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub

            Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
                MyBase.New(info, context)
            End Sub

        End Class

        '''<summary>This delegate is used for the event handlers InvoicesItems_Updating and InvoicesItems_Updated.</summary>
        Public Delegate Sub InvoicesItemsUpdateEventHandler(ByVal sender As Object, ByVal e As InvoicesItemsEventArgs)

    End Class
End Namespace
