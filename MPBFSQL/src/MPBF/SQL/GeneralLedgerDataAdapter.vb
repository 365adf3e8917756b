' Reads and writes general-ledger data for invoices and payments. It uses a Deklarit data store
' for most work and plain ADO.NET commands for the DBOptions settings. Next invoice and payment
' numbers come from the GeneralLedgerNextID table, chosen by transaction type (2 for invoices, 1
' for payments) and by location, where -1 picks the single shared counter. The public counter
' getters wrap each read between InitializeMembers and Cleanup. The DBOptions methods read and
' update boolean option text and keep the last value read in member fields. Update_Override walks
' the changed rows of a GeneralLedgerDataSet inside one transaction and commits only if every row
' succeeds.
Imports vellaLix.mySettings
Imports System.Resources
Imports System.Security.Permissions
Imports vellaLix.MPBF
Imports MPLicense.Config
Imports System.Data.SqlClient

Namespace MPBF.SQL

Partial Public Class GeneralLedgerDataAdapter
    Implements IGeneralLedgerDataAdapter
    ''' <summary>
    ''' Last value read by GetConfirmInvoicePrintedOK. If the stored text matches no case, the
    ''' previous value is returned again.
    ''' </summary>
    Private m_ConfirmInvoicePrintedOK As Boolean
    ''' <summary>
    ''' Last value read by GetAllowInvoicePriceEditing. If the stored text matches no case, the
    ''' previous value is returned again.
    ''' </summary>
    Private m_AllowInvoicePriceEditing As Boolean
    ''' <summary>
    ''' Written by each of the four invoice-number reads, so it always holds the most recent invoice
    ''' counter read, whichever location it came from.
    ''' </summary>
    Private m_invoiceID As Integer
    ''' <summary>
    ''' Filled by GetBaseLocationID and returned from it.
    ''' </summary>
    Private m_locationID As Integer
    Private m_MultipleClientsPerInvoice As Boolean
    ''' <summary>
    ''' Written by each of the four payment-number reads, so it always holds the most recent payment
    ''' counter read.
    ''' </summary>
    Private m_paymentID As Integer
    ''' <summary>
    ''' Cached result of GetInvoiceNumberingPerLocation. Every exception in that method sets it to
    ''' False.
    ''' </summary>
    Private m_invoiceNumberingPerLocation As Boolean
    ''' <summary>
    ''' Set by Update_Override through TryCast. It is Nothing when the argument is not a
    ''' GeneralLedgerDataSet.
    ''' </summary>
    Private GeneralLedgerSet As GeneralLedgerDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection every time connDefault is fetched.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Loop variable of Update_Override. InsertGeneralledger_Override reads its columns directly,
    ''' so the row being saved must be in this field before the helpers run.
    ''' </summary>
    Private rowGeneralLedger As GeneralLedgerDataSet.GeneralLedgerRow
    Private fillDataParameters As System.Data.Common.DbParameter()
    Private ReadOnly m_SelectString39 As String
    ''' <summary>
    ''' Reads the shared invoice counter (location -1) and does not change it. Cleanup sits in
    ''' Finally, so it runs even when the read throws, and no value is returned in that case.
    ''' </summary>
    Public Function GetNextInvoiceID() As Integer Implements IGeneralLedgerDataAdapter.GetNextInvoiceID
        Dim retVal As Integer
        Try
            InitializeMembers()
            retVal = GetNextInternalInvoiceIDLocal()
        Finally
            Cleanup()
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Used when bInvoiceNumberingPerLocation is turned on in dboptions table
    ''' </summary>
    ''' <param name="LocationID">The current location</param>
    ''' <returns>Next available invoice by location.</returns>
    ''' <remarks></remarks>
    Public Function GetNextInvoiceIDByLocationID(ByVal LocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter.GetNextInvoiceIDByLocationID
        Dim retVal As Integer
        Try
            InitializeMembers()
            ' Same InitializeMembers/Cleanup bracket as GetNextInvoiceID. Only the location filter
            ' differs.
            retVal = Me.GetNextInternalInvoiceIDByLocationIDLocal(LocationID)
        Finally
            Cleanup()
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' GetNextInvoiceID calls this between InitializeMembers and Cleanup. It uses the shared
    ''' connDefault and the shared select command and reader fields.
    ''' </summary>
    Private Function GetNextInternalInvoiceIDLocal() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Fetch cursor
        cmGeneralLedgerSelect6 = connDefault.GetNewCommand("SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2 AND [GLNextIDLocationID]  = -1 ", False)
        GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
        ' A NULL counter gives 1, so numbering starts at 1. For example, NULL returns 1 and a
        ' stored 57 returns 57.
        If GeneralLedgerSelect6.IsDBNull(0) Then
            m_invoiceID = 1
        Else
            m_invoiceID = GeneralLedgerSelect6.GetInt32(0)
        End If
        ' The value is already copied into m_invoiceID, so the reader can be closed before
        ' returning.
        GeneralLedgerSelect6.Close()
        Return m_invoiceID
    End Function
    ''' <summary>
    ''' Reads the same shared invoice counter through a network SqlCommand instead of the data
    ''' store. retVal is True only after a successful read. When the network database cannot be
    ''' reached, retVal stays False and the Integer result is Nothing, which is 0.
    ''' </summary>
    Private Function GetNextInternalInvoiceIDLocalExtracted(ByRef retVal As Boolean) As Integer

        retVal = False
        If canConnectToNetworkDatabase(2) Then
            Dim cm As SqlCommand = getNetworkDBCommand(10)
            cm.CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2 AND [GLNextIDLocationID]  = -1 "
            cm.Connection.Open()
            Try
                ' If no row matches, ExecuteScalar returns Nothing and CInt gives 0. A NULL value
                ' makes CInt throw, which differs from the data-store read that maps NULL to 1.
                m_invoiceID = CInt(cm.ExecuteScalar())
            Finally
                ' The connection is closed even when the read throws. In that case retVal stays
                ' False because the assignment below is never reached.
                cm.Connection.Close()
            End Try

            retVal = True
            Return m_invoiceID

        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' LocationID is joined into the SQL text as an integer. For example, 3 yields "...
    ''' [GLNextIDLocationID] = 3". A location with no counter row is handled however FetchData
    ''' handles an empty result.
    ''' </summary>
    Private Function GetNextInternalInvoiceIDByLocationIDLocal(ByVal LocationID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Fetch cursor
        cmGeneralLedgerSelect6 = connDefault.GetNewCommand("SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2 AND [GLNextIDLocationID] = " & LocationID, False)
        GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
        If GeneralLedgerSelect6.IsDBNull(0) Then
            m_invoiceID = 1
        Else
            m_invoiceID = GeneralLedgerSelect6.GetInt32(0)
        End If
        GeneralLedgerSelect6.Close()
        Return m_invoiceID
    End Function

    ''' <summary>
    ''' Same contract as GetNextInternalInvoiceIDLocalExtracted, filtered by LocationID instead of
    ''' -1: retVal is True only after a completed read, and the result is 0 when the network
    ''' database is unreachable.
    ''' </summary>
    Private Function GetNextInternalInvoiceIDByLocationIDLocalExtracted(ByVal LocationID As Integer, ByRef retVal As Boolean) As Integer

        retVal = False
        If canConnectToNetworkDatabase(2) Then
            Dim cm As SqlCommand = getNetworkDBCommand(10)
            cm.CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2 AND [GLNextIDLocationID]  = " & LocationID
            cm.Connection.Open()
            Try
                m_invoiceID = CInt(cm.ExecuteScalar())
            Finally
                cm.Connection.Close()
            End Try

            retVal = True
            Return m_invoiceID

        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Does not call InitializeMembers. It uses its own command from getDBCommand. There is no
    ''' Catch, so stored text that is not numeric makes CInt throw after Finally closes the
    ''' connection, and a missing row gives 0.
    ''' </summary>
    Public Function GetBaseLocationID() As Integer Implements IGeneralLedgerDataAdapter1.GetBaseLocationID
        Dim command As System.Data.IDbCommand = getDBCommand()

        Try
            With command
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'BaseLocationID'"
                .Connection.Open()
                ' CInt converts the stored option text. For example, the text "12" gives 12.
                m_locationID = CInt(.ExecuteScalar)
            End With

        Finally
            command.Connection.Close()
        End Try

        Return m_locationID
    End Function


    ''' <summary>
    ''' Any failure sets and returns False, so callers never see an exception from a bad or missing
    ''' option. A missing row or a NULL value fails in CStr or ToLower and lands in the Catch.
    ''' </summary>
    Public Function GetInvoiceNumberingPerLocation() As Boolean Implements IGeneralLedgerDataAdapter.GetInvoiceNumberingPerLocation
        Dim command As System.Data.IDbCommand = getDBCommand()

        Try
            Dim resultString As String
            With command
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'InvoiceNumberingPerLocation'"
                .Connection.Open()
                'Some versions of no sql data where using "0" and "1" as false and true
                'We now use true and false
                resultString = CStr(.ExecuteScalar)
                ' Only "true" and "false", in any case, and the older "0" and "1" are recognised.
                ' Other stored values match no case and leave m_invoiceNumberingPerLocation
                ' at whatever it held before.
                Select Case resultString.ToLower
                    Case "false", "0"
                        m_invoiceNumberingPerLocation = False

                    Case "true", "1"
                        m_invoiceNumberingPerLocation = True
                End Select
            End With
        Catch ex As Exception
            'Ok set the inovice by location option
            m_invoiceNumberingPerLocation = False
        Finally
            ' Close runs whether or not Open succeeded.
            command.Connection.Close()
        End Try

        Return m_invoiceNumberingPerLocation
    End Function

    ''' <summary>
    ''' value.ToString writes "True" or "False", and the getter's case-insensitive match reads these
    ''' back. Only an existing row is updated: with no InvoiceNumberingPerLocation row, zero rows
    ''' change and nothing is inserted.
    ''' </summary>
    Public Sub SetInvoiceNumberingPerLocation(ByVal value As Boolean) Implements IGeneralLedgerDataAdapter1.SetInvoiceNumberingPerLocation
        Dim command As System.Data.IDbCommand = getDBCommand()
        Try
            With command
                .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'InvoiceNumberingPerLocation'", value.ToString)
                .Connection.Open()
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            ' The failure reaches the caller after Finally has closed the connection.
            Throw ex
        Finally
            command.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Maps the option text the same way as GetInvoiceNumberingPerLocation. On failure it also
    ''' tries to create the option row so that later reads can find it.
    ''' </summary>
    Public Function GetAllowInvoicePriceEditing() As Boolean Implements IGeneralLedgerDataAdapter1.GetAllowInvoicePriceEditing
        Dim command As System.Data.IDbCommand = getDBCommand()

        Try
            Dim resultString As String
            With command
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'AllowInvoicePriceEditing'"
                .Connection.Open()
                'Some versions of no sql data where using "0" and "1" as false and true
                'We now use true and false
                resultString = CStr(.ExecuteScalar)
                ' The result is kept in m_AllowInvoicePriceEditing.
                Select Case resultString.ToLower
                    Case "false", "0"
                        m_AllowInvoicePriceEditing = False
                    Case "true", "1"
                        m_AllowInvoicePriceEditing = True
                End Select
            End With
        Catch ex As Exception
            ' A missing option row is created here as 'False', and False is returned. Other read
            ' failures insert nothing. If the insert throws, the exception leaves the method after
            ' Finally closes the connection.
            If command.Connection.State = ConnectionState.Open Then
                ' The count tells a missing row apart from a row that could not be read. For
                ' example, a NULL value gives a count of 1, so no row is inserted.
                command.CommandText = "SELECT COUNT(*) FROM DBOptions WHERE DBOption = 'AllowInvoicePriceEditing'"
                If CInt(command.ExecuteScalar()) = 0 Then
                    command.CommandText = "INSERT INTO DBOptions( DBOption, DBOptionValue) VALUES  ( 'AllowInvoicePriceEditing', 'False')"
                    command.ExecuteNonQuery()
                End If
            End If
            m_AllowInvoicePriceEditing = False
        Finally
            command.Connection.Close()
        End Try

        Return m_AllowInvoicePriceEditing
    End Function
    ''' <summary>
    ''' Follows the same pattern as GetAllowInvoicePriceEditing, but for the ConfirmInvoicePrintedOK
    ''' option row.
    ''' </summary>
    Public Function GetConfirmInvoicePrintedOK() As Boolean Implements IGeneralLedgerDataAdapter1.GetConfirmInvoicePrintedOK
        Dim command As System.Data.IDbCommand = getDBCommand()

        Try
            Dim resultString As String
            With command
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'ConfirmInvoicePrintedOK'"
                .Connection.Open()
                'Some versions of no sql data where using "0" and "1" as false and true
                'We now use true and false
                resultString = CStr(.ExecuteScalar)
                Select Case resultString.ToLower
                    Case "false", "0"
                        m_ConfirmInvoicePrintedOK = False
                    Case "true", "1"
                        m_ConfirmInvoicePrintedOK = True
                End Select
            End With
        Catch ex As Exception
            ' A missing option row is created here as 'False', and False is returned. Other read
            ' failures insert nothing.
            If command.Connection.State = ConnectionState.Open Then
                command.CommandText = "SELECT COUNT(*) FROM DBOptions WHERE DBOption = 'ConfirmInvoicePrintedOK'"
                If CInt(command.ExecuteScalar()) = 0 Then
                    command.CommandText = "INSERT INTO DBOptions( DBOption, DBOptionValue) VALUES  ( 'ConfirmInvoicePrintedOK', 'False')"
                    command.ExecuteNonQuery()
                End If
            End If
            ' False is returned whenever the Catch runs, whether a row was inserted or not.
            m_ConfirmInvoicePrintedOK = False
        Finally
            command.Connection.Close()
        End Try

        Return m_ConfirmInvoicePrintedOK
    End Function

    ''' <summary>
    ''' Writes "True" or "False". When the option row is missing, zero rows change;
    ''' GetAllowInvoicePriceEditing creates the row on a later failed read.
    ''' </summary>
    Public Sub SetAllowInvoicePriceEditing(ByVal value As Boolean) Implements IGeneralLedgerDataAdapter1.SetAllowInvoicePriceEditing
        Dim command As System.Data.IDbCommand = getDBCommand()
        Dim result As Integer
        Try
            With command
                .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'AllowInvoicePriceEditing'", value.ToString)
                .Connection.Open()
                ' result receives the count of affected rows: 1 for an existing option row, 0 when
                ' the row is absent.
                result = .ExecuteNonQuery
            End With
        Catch ex As Exception
            Throw ex
        Finally
            command.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same update pattern as SetAllowInvoicePriceEditing, applied to the ConfirmInvoicePrintedOK
    ''' row.
    ''' </summary>
    Public Sub SetConfirmInvoicePrintedOK(ByVal value As Boolean) Implements IGeneralLedgerDataAdapter1.SetConfirmInvoicePrintedOK
        Dim command As System.Data.IDbCommand = getDBCommand()
        Dim result As Integer
        Try
            With command
                .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'ConfirmInvoicePrintedOK'", value.ToString)
                .Connection.Open()
                result = .ExecuteNonQuery
            End With
        Catch ex As Exception
            Throw ex
        Finally
            command.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Payments use the transaction-type 1 counter at location -1, read inside the same
    ''' InitializeMembers/Cleanup bracket as invoices.
    ''' </summary>
    Public Function GetNextPaymentID() As Integer Implements IGeneralLedgerDataAdapter.GetNextPaymentID
        Dim retVal As Integer

        Try
            InitializeMembers()
            retVal = GetInternalPaymentIDLocal()
        Finally
            Cleanup()
        End Try

        Return retVal
    End Function
    ''' <summary>
    ''' Gets the next payment ID when the dboption InvoiceNumberingPerLocation is turned ON
    ''' </summary>
    ''' <param name="LocationID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetNextPaymentIDByLocationID(ByVal LocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter.GetNextPaymentIDByLocationID
        Dim retVal As Integer
        Try
            InitializeMembers()
            retVal = Me.GetInternalPaymentIDByLocationIDLocal(LocationID)
        Finally
            Cleanup()
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Mirrors GetNextInternalInvoiceIDLocal with transaction type 1. It shares the same command
    ''' and reader fields, so the two reads must not overlap on one instance.
    ''' </summary>
    Private Function GetInternalPaymentIDLocal() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Fetch cursor
        cmGeneralLedgerSelect6 = connDefault.GetNewCommand("SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 1 AND [GLNextIDLocationID]  = -1 ", False)
        GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
        ' A NULL payment counter gives 1, the same rule as for invoices.
        If GeneralLedgerSelect6.IsDBNull(0) Then
            m_paymentID = 1
        Else
            m_paymentID = GeneralLedgerSelect6.GetInt32(0)
        End If
        GeneralLedgerSelect6.Close()
        Return m_paymentID
    End Function
    ''' <summary>
    ''' Network read of the shared payment counter. A result of 0 with retVal False means the
    ''' database was unreachable. A result of 0 with retVal True means no row matched.
    ''' </summary>
    Private Function GetNextInternalPaymentIDLocalExtracted(ByRef retVal As Boolean) As Integer

        retVal = False
        If canConnectToNetworkDatabase(2) Then
            Dim cm As SqlCommand = getNetworkDBCommand(10)
            cm.CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 1 AND [GLNextIDLocationID]  = -1 "
            cm.Connection.Open()
            Try
                m_paymentID = CInt(cm.ExecuteScalar())
            Finally
                cm.Connection.Close()
            End Try

            retVal = True
            Return m_paymentID

        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' LocationID is joined into the SQL text as an integer. For example, 4 gives
    ''' "GLNextIDLocationID = 4".
    ''' </summary>
    Private Function GetInternalPaymentIDByLocationIDLocal(ByVal LocationID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Fetch cursor
        cmGeneralLedgerSelect6 = connDefault.GetNewCommand("SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 1 AND GLNextIDLocationID = " & LocationID, False)
        GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
        If GeneralLedgerSelect6.IsDBNull(0) Then
            m_paymentID = 1
        Else
            m_paymentID = GeneralLedgerSelect6.GetInt32(0)
        End If
        GeneralLedgerSelect6.Close()
        Return m_paymentID
    End Function

    ''' <summary>
    ''' Per-location network read of the payment counter. retVal tells an unreachable database apart
    ''' from a completed read.
    ''' </summary>
    Private Function GetNextInternalPaymentIDByLocationIDLocalExtracted(ByVal LocationID As Integer, ByRef retVal As Boolean) As Integer

        retVal = False
        If canConnectToNetworkDatabase(2) Then
            Dim cm As SqlCommand = getNetworkDBCommand(10)
            cm.CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 1 AND [GLNextIDLocationID]  = " & LocationID
            cm.Connection.Open()
            Try
                m_paymentID = CInt(cm.ExecuteScalar())
            Finally
                cm.Connection.Close()
            End Try

            retVal = True
            Return m_paymentID

        Else
            Return Nothing
        End If

    End Function

#Region "Old Update Code"
    '
    ' Subroutine Update
    '
    Public Overridable Overloads Function Update_Override(ByVal dataSet As DataSet) As Integer Implements IGeneralLedgerDataAdapter1.Update_Override
        ' Changed rows are written in table order inside one transaction on connDefault. The first
        ' exception rolls everything back and is rethrown, so either every changed row is saved or
        ' none is. The return value is always 0.
        InitializeMembers()

        ' The dataSet passed may contain several Tables. In case of SingleTable
        ' Adapter it applies to members of the same class, the autogenerate SQL code
        ' does not correctly updates master-detail (1 to many) relations).
        GeneralLedgerSet = TryCast(dataSet, GeneralLedgerDataSet)
        ' The connection is fetched before the null check. A dataset that is not a
        ' GeneralLedgerDataSet gives Nothing in TryCast, so it reaches the ArgumentException
        ' below as a Nothing argument does.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not GeneralLedgerSet Is Nothing Then

            Try
                connDefault.BeginTransaction()
                ' The loop assigns the shared rowGeneralLedger field, which the insert helper
                ' reads directly instead of taking the row as a parameter.
                For Each rowGeneralLedger In GeneralLedgerSet.GeneralLedger
                    ' Unchanged rows are skipped, so they produce no statement, log entry or
                    ' event.
                    If Deklarit.Data.Helpers.IsRowChanged(rowGeneralLedger) Then
                        ReadRowGeneralledger()
                        ' Added rows are inserted. Other changed rows go to Delete_Override when
                        ' _Gxremove is set, and to UpdateGeneralledger_Override otherwise.
                        ' _Gxremove is tested after ReadRowGeneralledger has run for this row.
                        If rowGeneralLedger.RowState = DataRowState.Added Then
                            InsertGeneralledger_Override()
                        Else
                            If _Gxremove Then
                                Delete_Override()
                            Else
                                UpdateGeneralledger_Override()
                            End If
                        End If
                    End If
                Next rowGeneralLedger

                ' AcceptChanges runs only after Commit. If any row fails, the dataset keeps its
                ' pending row states and the same call can be retried.
                connDefault.Commit()
                dataSet.AcceptChanges()

            Catch Exx As Exception
                ' Rollback undoes the rows already written in this call before the exception is
                ' passed on. Cleanup in Finally still runs.
                connDefault.Rollback()
                Throw Exx
            Finally
                Cleanup()
            End Try

        Else
            ' No Finally covers this branch, so Cleanup is called here before throwing.
            Cleanup()
            Throw New ArgumentException(resourceManager.GetString("nulldset")) 'ADO.NET 2.0 BETA Behavior
        End If

        Return 0 ' ado.net 2 returns void
    End Function

#End Region

#Region "Old Update Auxiliar Functions"
    ''' <summary>
    ''' Runs CheckExtendedTableGeneralledger and AfterConfirmGeneralledger before building the
    ''' statement. It then maps the 22 columns of rowGeneralLedger to positional parameters, runs
    ''' the statement, and turns duplicate-key and foreign-key results into checks or exceptions.
    ''' </summary>
    Private Sub InsertGeneralledger_Override()

        CheckExtendedTableGeneralledger()

        AfterConfirmGeneralledger()

        Dim insertCommand As Deklarit.Data.ReadWriteCommand
        insertCommand = connDefault.GetCommand( _
        "INSERT INTO [GeneralLedger] (" & _
        "[GLGUID]" & _
        ", [InvoicePrinted]" & _
        ", [InvoiceStatus]" & _
        ", [GLTransactionDateTime]" & _
        ", [GLTransactionTypeID]" & _
        ", [GLAmount]" & _
        ", [GLTransactionNotes]" & _
        ", [GLPaymentBanked]" & _
        ", [GLPaymentBankedDate]" & _
        ", [GLID]" & _
        ", [ChequeNumber]" & _
        ", [GLPaidByClientEntryTypeID]" & _
        ", [GLFullPartialPayment]" & _
        ", [GLAutoGeneratedPaymentGUID]" & _
        ", [GLAutoGeneratePayment]" & _
        ", [GLAutoGeneratePaymentAmount]" & _
        ", [GLLinkToInvoice]" & _
        ", [ClientGUID]" & _
        ", [GLEntryCreatedBy]" & _
        ", [GLPractitionerID]" & _
        ", [GLLocationID]" & _
        ", [GLPaymentTypeGUID]" & _
        ") VALUES (@GLGUID, @InvoicePrinted, @InvoiceStatus, @GLTransactionDateTime, @GLTransactionTypeID, @GLAmount, @GLTransactionNotes, @GLPaymentBanked, @GLPaymentBankedDate, @GLID, @ChequeNumber, @GLPaidByClientEntryTypeID, @GLFullPartialPayment, @GLAutoGeneratedPaymentGUID, @GLAutoGeneratePayment, @GLAutoGeneratePaymentAmount, @GLLinkToInvoice, @ClientGUID, @GLEntryCreatedBy, @GLPractitionerID, @GLLocationID, @GLPaymentTypeGUID)" _
        , False)
        ' Parameters are added only when the collection is empty, so a command that already
        ' carries them keeps its list. The order added here must match the SetParameter indexes 0
        ' to 21 below.
        If insertCommand.IDbCommand.Parameters.Count = 0 Then
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoicePrinted", DbType.Boolean))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@InvoiceStatus", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLTransactionDateTime", DbType.DateTime))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLTransactionTypeID", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLAmount", DbType.Currency))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLTransactionNotes", DbType.AnsiString))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentBanked", DbType.Boolean))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentBankedDate", DbType.DateTime))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLID", DbType.Int32))
            ' ChequeNumber is the only parameter given a size, 50.
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ChequeNumber", DbType.AnsiString, 50))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaidByClientEntryTypeID", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLFullPartialPayment", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLAutoGeneratedPaymentGUID", DbType.Guid))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLAutoGeneratePayment", DbType.Boolean))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLAutoGeneratePaymentAmount", DbType.Currency))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLinkToInvoice", DbType.Guid))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLEntryCreatedBy", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPractitionerID", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", DbType.Int32))
            insertCommand.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentTypeGUID", DbType.Guid))
        End If
        ' These two mask bits go with the DupKey and ForeignKeyError checks made after
        ' ExecuteStmt.
        insertCommand.ErrorMask = insertCommand.ErrorMask Or Deklarit.Data.ErrorMask.DuplicateKey
        insertCommand.ErrorMask = insertCommand.ErrorMask Or Deklarit.Data.ErrorMask.ForeignKey
        ' The setter is chosen by column type (Guid, Date, Numeric, String or plain), and the
        ' index is the parameter position. For example, index 9 is @GLID and index 21 is
        ' @GLPaymentTypeGUID.
        insertCommand.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        insertCommand.SetParameter(1, rowGeneralLedger("InvoicePrinted"))
        insertCommand.SetParameter(2, rowGeneralLedger("InvoiceStatus"))
        insertCommand.SetParameterDate(3, rowGeneralLedger("GLTransactionDateTime"))
        insertCommand.SetParameterNumeric(4, rowGeneralLedger("GLTransactionTypeID"))
        insertCommand.SetParameter(5, rowGeneralLedger("GLAmount"))
        insertCommand.SetParameterString(6, rowGeneralLedger("GLTransactionNotes"))
        insertCommand.SetParameter(7, rowGeneralLedger("GLPaymentBanked"))
        insertCommand.SetParameterDate(8, rowGeneralLedger("GLPaymentBankedDate"))
        insertCommand.SetParameter(9, rowGeneralLedger("GLID"))
        insertCommand.SetParameter(10, rowGeneralLedger("ChequeNumber"))
        insertCommand.SetParameterNumeric(11, rowGeneralLedger("GLPaidByClientEntryTypeID"))
        insertCommand.SetParameterNumeric(12, rowGeneralLedger("GLFullPartialPayment"))
        insertCommand.SetParameterGuid(13, rowGeneralLedger("GLAutoGeneratedPaymentGUID"))
        insertCommand.SetParameter(14, rowGeneralLedger("GLAutoGeneratePayment"))
        insertCommand.SetParameter(15, rowGeneralLedger("GLAutoGeneratePaymentAmount"))
        insertCommand.SetParameterGuid(16, rowGeneralLedger("GLLinkToInvoice"))
        insertCommand.SetParameterGuid(17, rowGeneralLedger("ClientGUID"))
        insertCommand.SetParameter(18, rowGeneralLedger("GLEntryCreatedBy"))
        insertCommand.SetParameter(19, rowGeneralLedger("GLPractitionerID"))
        insertCommand.SetParameter(20, rowGeneralLedger("GLLocationID"))
        insertCommand.SetParameterGuid(21, rowGeneralLedger("GLPaymentTypeGUID"))

        insertCommand.ExecuteStmt()
        ' A duplicate key throws, so Update_Override rolls back the whole batch.
        If insertCommand.DupKey Then
            Throw New GeneralLedgerDataAdapter.GeneralLedgerDuplicateKeyException(resourceManager.GetString("noupdate"))
        End If
        ' Foreign-key failures go to CheckIntegrityErrorsGeneralledger instead of throwing here.
        If insertCommand.ForeignKeyError Then
            CheckIntegrityErrorsGeneralledger()
        End If

        ' Event Logging
        Logger.Log("GeneralLedger", "I", rowGeneralLedger)
        ' The log entry and the GeneralLedgerUpdated event are produced only after the statement
        ' succeeded, and before EndLevelGeneralledger.
        OnGeneralLedgerUpdated(New GeneralLedgerEventArgs(rowGeneralLedger, StatementType.Insert))

        EndLevelGeneralledger()
    End Sub
#End Region

#Region " Public members "

    ''' <summary>
    ''' Raised through OnGeneralLedgerUpdated by the insert path, with StatementType.Insert and the
    ''' inserted row.
    ''' </summary>
    Public Event GeneralLedgerUpdated As GeneralLedgerUpdateEventHandler
    Public Event GeneralLedgerUpdating As GeneralLedgerUpdateEventHandler

#Region "overriden public methods"

#End Region

#End Region

#Region " Private members "

    Private RcdFound39 As Short
    Private IsModified As Short
    Private recordCount As Integer
    Private m_ItemGSTAmountTotal As Decimal

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Tested by Update_Override to send a changed row that was not added to Delete_Override.
    ''' </summary>
    Private _Gxremove As Boolean
    Private _Condition As Boolean
    ''' <summary>
    ''' Supplies connDefault and the typed parameters in every data-store path.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Source of the "nulldset" and "noupdate" message texts used in exceptions.
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' Shared connection, reassigned by each counter read and by Update_Override. Update_Override
    ''' begins, commits and rolls back its transaction on it, and InsertGeneralledger_Override
    ''' builds its command from it.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect1 As IDataReader
    Private cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect2 As IDataReader
    Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect3 As IDataReader
    Private cmGeneralLedgerSelect4 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect4 As IDataReader
    Private cmGeneralLedgerSelect5 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect5 As IDataReader
    ''' <summary>
    ''' The command and reader pair is shared by all four data-store counter reads. Each read closes
    ''' the reader before returning.
    ''' </summary>
    Private cmGeneralLedgerSelect6 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect6 As IDataReader
    Private cmGeneralLedgerSelect7 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect7 As IDataReader
    Private cmGeneralLedgerSelect10 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect10 As IDataReader

    Private Gx_mode As System.Data.StatementType
    Private sMode39 As System.Data.StatementType

    'NTA Control Variables
    Private m__InvoicePrintedOriginal As Object
    Private m__InvoiceStatusOriginal As Object
    Private m__GLTransactionDateTimeOriginal As Object
    Private m__GLTransactionTypeIDOriginal As Object
    Private m__GLAmountOriginal As Object
    Private m__GLTransactionNotesOriginal As Object
    Private m__GLPaymentBankedOriginal As Object
    Private m__GLPaymentBankedDateOriginal As Object
    Private m__GLIDOriginal As Object
    Private m__ChequeNumberOriginal As Object
    Private m__GLPaidByClientEntryTypeIDOriginal As Object
    Private m__GLFullPartialPaymentOriginal As Object
    Private m__GLAutoGeneratedPaymentGUIDOriginal As Object
    Private m__GLAutoGeneratePaymentOriginal As Object
    Private m__GLAutoGeneratePaymentAmountOriginal As Object
    Private m__GLLinkToInvoiceOriginal As Object
    Private m__GLTransactionNotes_PrivateOriginal As Object
    Private m__ClientGUIDOriginal As Object
    Private m__GLEntryCreatedByOriginal As Object
    Private m__GLPractitionerIDOriginal As Object
    Private m__GLLocationIDOriginal As Object
    Private m__GLPaymentTypeGUIDOriginal As Object

#End Region

End Class

End Namespace
