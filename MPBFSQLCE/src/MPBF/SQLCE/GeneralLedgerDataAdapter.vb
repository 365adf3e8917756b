Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.SqlServerCe
Imports MPLicense
Imports vellaLix.MPBF.SQLCE
Namespace MPBF.SQLCE
''' <summary>
''' Summary of GeneralLedgerDataAdapter.
''' </summary>
Public Class GeneralLedgerDataAdapter
    Implements IGeneralLedgerDataAdapter1, System.Data.IDataAdapter, IGeneralLedgerDataAdapter

    ''' <summary>
    ''' Last value read by GetConfirmInvoicePrintedOK. When the stored text matches none of the
    ''' recognised cases, the getter returns this field unchanged, so on a new instance that is
    ''' False.
    ''' </summary>
    Private m_ConfirmInvoicePrintedOK As Boolean
    ''' <summary>
    ''' Last next-invoice number read. Both invoice lookups write it, and the per-location lookup
    ''' may overwrite its own result through the fallback call before returning it.
    ''' </summary>
    Private m_invoiceID As Integer
    ''' <summary>
    ''' Last value read by GetBaseLocationID; it has no other reader in this class.
    ''' </summary>
    Private m_locationID As Integer
    ''' <summary>
    ''' InitializeMembers creates a DataStore that CleanUp disposes in Finally, although the lookup
    ''' itself uses Config.getDBCommand. The number is only read: nothing here advances the stored
    ''' counter, so two calls without an update elsewhere return the same value.
    ''' </summary>
    Public Function GetNextInvoiceID() As Integer Implements IGeneralLedgerDataAdapter1.GetNextInvoiceID
        Try

            InitializeMembers()
            Return GetNextInternalInvoiceIDLocal()

        Finally
            CleanUp()

        End Try

    End Function
    ''' <summary>
    ''' Same wrapping as GetNextInvoiceID, but the lookup tries the row for the given location first
    ''' and falls back to the location -1 row.
    ''' </summary>
    Public Function GetNextInvoiceIDByLocationID(ByVal LocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter1.GetNextInvoiceIDByLocationID
        Try

            InitializeMembers()
            Return GetNextInternalInvoiceIDByLocationIDLocal(LocationID)

        Finally
            CleanUp()

        End Try
    End Function
    ''' <summary>
    ''' Reads GLNextID from the row with transaction type 2 and location -1. Example: a stored 57
    ''' returns 57; no row makes ExecuteScalar return Nothing, CInt turns that into 0, and the
    ''' method returns 1; any exception (failed open, unconvertible value) also gives 1.
    ''' </summary>
    Private Function GetNextInternalInvoiceIDLocal() As Integer

        Dim cmd2 As IDbCommand = Config.getDBCommand

        Try
            With cmd2
                .CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2 AND [GLNextIDLocationID] = -1 "
                .Connection.Open()
                ' CInt(Nothing) is 0 in Visual Basic, so a missing row and a stored 0 both reach
                ' the check below and become 1.
                m_invoiceID = CInt(.ExecuteScalar())
                If m_invoiceID = 0 Then
                    m_invoiceID = 1
                End If
            End With
        Catch
            ' Any failure during open or read yields 1 rather than an exception, so callers can't
            ' tell a real 1 from a failed read.
            m_invoiceID = 1

        Finally
            ' Runs on every path, including after the Catch, so the connection never stays open
            ' past this method.
            cmd2.Connection.Close()
        End Try

        ' Returns the field rather than a local, so the value also stays in m_invoiceID for the
        ' instance.
        Return (m_invoiceID)

    End Function
    ''' <summary>
    ''' Tries the row for LocationID first. Example: location 3 with stored 120 returns 120;
    ''' location 3 with no row (CInt gives 0) or a failed read falls back to the location -1 row,
    ''' and if that is also missing the result is 1.
    ''' </summary>
    Private Function GetNextInternalInvoiceIDByLocationIDLocal(ByVal LocationID As Integer) As Integer

        Dim cmd2 As IDbCommand = Config.getDBCommand

        Try
            With cmd2
                ' The location number is appended as text with CStr, so the WHERE clause compares
                ' against a literal such as "= 3".
                .CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 2 AND [GLNextIDLocationID] = " + CStr(LocationID)
                .Connection.Open()
                m_invoiceID = CInt(.ExecuteScalar())
                If m_invoiceID = 0 Then
                    ' The fallback is called while this command's connection is still open; it
                    ' gets its own command and sets m_invoiceID itself.
                    m_invoiceID = GetNextInternalInvoiceIDLocal()
                End If
            End With
        Catch
            ' A failure in the per-location read also falls back to the location -1 row, whose own
            ' Catch turns any further failure into 1.
            m_invoiceID = GetNextInternalInvoiceIDLocal()

        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_invoiceID)

    End Function
    ''' <summary>
    ''' Reads the BaseLocationID option text and converts it with CInt, so "4" gives 4 and a missing
    ''' row gives CInt(Nothing) = 0. There is no Catch: a failed open or an unconvertible text
    ''' leaves this method as an exception after the connection is closed.
    ''' </summary>
    Public Function GetBaseLocationID() As Integer Implements IGeneralLedgerDataAdapter1.GetBaseLocationID
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            With cmd2
                .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'BaseLocationID'"
                .Connection.Open()
                m_locationID = CInt(.ExecuteScalar())
            End With
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_locationID)
    End Function

    ''' <summary>
    ''' Last value read by GetInvoiceNumberingPerLocation; starts False and is left unchanged when
    ''' the stored text is unrecognised.
    ''' </summary>
    Private m_invoiceNumberingPerLocation As Boolean
    ''' <summary>
    ''' Last value read or defaulted by GetAllowInvoicePriceEditing; False after that getter creates
    ''' the option.
    ''' </summary>
    Private m_AllowInvoicePriceEditing As Boolean
    ''' <summary>
    ''' Unlike GetAllowInvoicePriceEditing, a failed read here only returns False; it never creates
    ''' the option row.
    ''' </summary>
    Public Function GetInvoiceNumberingPerLocation() As Boolean Implements IGeneralLedgerDataAdapter1.GetInvoiceNumberingPerLocation
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Dim retVal As String
            Try

                With cmd2
                    .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'InvoiceNumberingPerLocation'"
                    .Connection.Open()
                    ' CStr of a missing value (Nothing) gives Nothing, so the ToLower below throws
                    ' and control goes to the Catch, which gives False.
                    retVal = CStr(.ExecuteScalar())
                    ' Only "true", "false" (any case) and the older "1", "0" change the field. Any other text
                    ' leaves the value from the last read.
                    Select Case retVal.ToLower

                        Case "false", "0"
                            m_invoiceNumberingPerLocation = False
                        Case "true", "1"
                            m_invoiceNumberingPerLocation = True
                    End Select
                End With
            Catch e As Exception
                ' Any exception, including a missing option row, ends here with False and no write
                ' to DBOptions.
                m_invoiceNumberingPerLocation = False

            End Try
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_invoiceNumberingPerLocation)
    End Function
    ''' <summary>
    ''' Writes value.ToString, which is "True" or "False"; the getter lowercases the text and so
    ''' matches either. The UPDATE only changes an existing row: with no InvoiceNumberingPerLocation
    ''' row it affects 0 rows without error, and the getter keeps returning False.
    ''' </summary>
    Public Sub SetInvoiceNumberingPerLocation(ByVal value As Boolean) Implements IGeneralLedgerDataAdapter1.SetInvoiceNumberingPerLocation
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Try
                With cmd2
                    .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'InvoiceNumberingPerLocation'", value.ToString)
                    .Connection.Open()
                    .ExecuteNonQuery()
                End With
            Catch e As Exception
                ' Rethrows to the caller; the outer Finally still closes the connection first.
                Throw (e)
            End Try
        Finally
            cmd2.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the AllowInvoicePriceEditing option, accepting "true"/"false" and "1"/"0" in any case;
    ''' other text leaves the previous field value. A failed read creates the option so that
    ''' SetAllowInvoicePriceEditing, which only updates, has a row to change.
    ''' </summary>
    Public Function GetAllowInvoicePriceEditing() As Boolean Implements IGeneralLedgerDataAdapter1.GetAllowInvoicePriceEditing
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Dim retVal As String
            Try

                With cmd2
                    .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'AllowInvoicePriceEditing'"
                    .Connection.Open()
                    retVal = CStr(.ExecuteScalar())
                    ' Same matching rule as the numbering option: "TRUE" and "1" both give True,
                    ' "False" and "0" give False.
                    Select Case retVal.ToLower

                        Case "false", "0"
                            m_AllowInvoicePriceEditing = False
                        Case "true", "1"
                            m_AllowInvoicePriceEditing = True
                    End Select
                End With
            Catch e As Exception
                ' A missing or unreadable option is created past the highest ID with the value
                ' 'False', and False is returned. If that insert also fails, its exception leaves
                ' this method.
                cmd2.CommandText = "INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) " & _
                                                              " SELECT MAX(DBOptionID) + 1, 'AllowInvoicePriceEditing', 'False' FROM DBOptions"
                ' Worked example: if the highest DBOptionID is 17, the new row gets 18. The insert
                ' reuses cmd2 and its connection as left by the failed read.
                cmd2.ExecuteNonQuery()
                m_AllowInvoicePriceEditing = False

            End Try
        Finally
            cmd2.Connection.Close()
        End Try

        ' The value is returned after Finally has closed the connection, whether it came from the
        ' read or from the create step.
        Return (m_AllowInvoicePriceEditing)
    End Function
    ''' <summary>
    ''' Same read, match and create-on-failure pattern as GetAllowInvoicePriceEditing, for the
    ''' ConfirmInvoicePrintedOK option.
    ''' </summary>
    Public Function GetConfirmInvoicePrintedOK() As Boolean Implements IGeneralLedgerDataAdapter1.GetConfirmInvoicePrintedOK
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Dim retVal As String
            Try

                With cmd2
                    ' This option is read and written by name. The row created below uses
                    ' that name, so later reads and SetConfirmInvoicePrintedOK find it.
                    .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'ConfirmInvoicePrintedOK'"
                    .Connection.Open()
                    retVal = CStr(.ExecuteScalar())
                    ' Recognises "true"/"1" and "false"/"0" in any case; any other text leaves
                    ' m_ConfirmInvoicePrintedOK as it was.
                    Select Case retVal.ToLower

                        Case "false", "0"
                            m_ConfirmInvoicePrintedOK = False
                        Case "true", "1"
                            m_ConfirmInvoicePrintedOK = True
                    End Select
                End With
            Catch e As Exception
                ' A missing or unreadable option is created past the highest ID with 'False'. If
                ' that insert fails, its exception leaves this method.
                cmd2.CommandText = "INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) " & _
                                                              " SELECT MAX(DBOptionID) + 1, 'ConfirmInvoicePrintedOK', 'False' FROM DBOptions"
                ' Example: with 17 as the highest DBOptionID, this creates row 18 holding 'False'.
                cmd2.ExecuteNonQuery()
                m_ConfirmInvoicePrintedOK = False

            End Try
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_ConfirmInvoicePrintedOK)
    End Function

    ''' <summary>
    ''' Writes "True" or "False" into an existing row only. If the row does not exist the UPDATE
    ''' changes nothing; calling GetAllowInvoicePriceEditing once first makes the row exist, because
    ''' its failed read inserts it.
    ''' </summary>
    Public Sub SetAllowInvoicePriceEditing(ByVal value As Boolean) Implements IGeneralLedgerDataAdapter1.SetAllowInvoicePriceEditing
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Try
                With cmd2
                    .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'AllowInvoicePriceEditing'", value.ToString)
                    .Connection.Open()
                    Dim i As Integer = .ExecuteNonQuery()
                End With
            Catch e As Exception
                ' Rethrown after the connection is closed by the outer Finally.
                Throw (e)
            End Try
        Finally
            cmd2.Connection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Update-only write like SetAllowInvoicePriceEditing; GetConfirmInvoicePrintedOK creates the
    ''' row on a failed read, so that call order lets this one take effect on a fresh database.
    ''' </summary>
    Public Sub SetConfirmInvoicePrintedOK(ByVal value As Boolean) Implements IGeneralLedgerDataAdapter1.SetConfirmInvoicePrintedOK
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Try
                With cmd2
                    .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'ConfirmInvoicePrintedOK'", value.ToString)
                    .Connection.Open()
                    Dim i As Integer = .ExecuteNonQuery()
                End With
            Catch e As Exception
                Throw (e)
            End Try
        Finally
            cmd2.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Last next-payment number read; both payment lookups write it.
    ''' </summary>
    Private m_paymentID As Integer
    ''' <summary>
    ''' Wraps GetInternalPaymentIDLocal between InitializeMembers and CleanUp; the stored counter is
    ''' only read, never advanced.
    ''' </summary>
    Public Function GetNextPaymentID() As Integer Implements IGeneralLedgerDataAdapter1.GetNextPaymentID
        Try
            InitializeMembers()
            Return GetInternalPaymentIDLocal()
        Finally
            CleanUp()
        End Try


    End Function
    ''' <summary>
    ''' Per-location payment lookup with fallback to the location -1 row, wrapped like the other
    ''' next-number calls.
    ''' </summary>
    Public Function GetNextPaymentIDByLocationID(ByVal LocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter1.GetNextPaymentIDByLocationID
        Try
            InitializeMembers()
            Return GetInternalPaymentIDByLocationIDLocal(LocationID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Reads GLNextID for transaction type 1 and location -1. A stored 9 returns 9; no row
    ''' (CInt(Nothing) = 0), a stored 0, or any exception returns 1.
    ''' </summary>
    Private Function GetInternalPaymentIDLocal() As Integer

        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            With cmd2
                .CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 1 AND [GLNextIDLocationID]  = -1"
                .Connection.Open()
                m_paymentID = CInt(.ExecuteScalar())
                If m_paymentID = 0 Then
                    m_paymentID = 1
                End If
            End With
        Catch
            m_paymentID = 1
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_paymentID)

    End Function

    ''' <summary>
    ''' Tries the row for LocationID with transaction type 1; a 0 result or a failure falls back to
    ''' GetInternalPaymentIDLocal, which itself yields 1 when its row is also missing.
    ''' </summary>
    Private Function GetInternalPaymentIDByLocationIDLocal(ByVal LocationID As Integer) As Integer

        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            With cmd2
                .CommandText = "SELECT [GLNextID] FROM [GeneralLedgerNextID] WHERE [GLNextIDTransactionTypeID] = 1 AND [GLNextIDLocationID] = " + CStr(LocationID)
                .Connection.Open()
                m_paymentID = CInt(.ExecuteScalar())
                If m_paymentID = 0 Then
                    m_paymentID = GetInternalPaymentIDLocal()
                End If
            End With
        Catch
            m_paymentID = GetInternalPaymentIDLocal()
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_paymentID)

    End Function

    ''' <summary>
    ''' Visual Basic names are case-insensitive, so update here calls Update. Return Nothing in an
    ''' Integer function yields 0, so the caller always gets 0, not a row count.
    ''' </summary>
    Public Function Update_Override(ByVal dataSet As System.Data.DataSet) As Integer Implements IGeneralLedgerDataAdapter1.Update_Override
        update(dataSet)
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a fresh DataStore, counts rows whose GLGUID matches, and disposes the store in
    ''' Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLGUID(ByVal GLGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByGLGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLGUID(GLGUID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts through connDefault inside daCurrentTransaction. Example: a GUID held by one row
    ''' returns 1; an unmatched GUID returns 0 because COUNT(*) always yields one row.
    ''' </summary>
    Private Function GetInternalRecordCountByGLGUID(ByVal GLGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect3 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLGUID] = ? ", False)
        ' The placeholder's parameter is added only when the returned command has none yet;
        ' SetParameterGuid then fills position 0.
        If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect3.SetParameterGuid(0, GLGUID)
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.FetchData()
        ' Guards against a null first column; a null becomes 0.
        If GeneralLedgerSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect3.GetInt32(0)
        End If
        ' The reader is closed before returning so the connection is free for the next command.
        GeneralLedgerSelect3.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Last value read by GetMultipleClientsPerInvoice; starts False.
    ''' </summary>
    Private m_MultipleClientsPerInvoice As Boolean = False
    ''' <summary>
    ''' Unlike the other option getters this one matches only "true" and "false" (any case), not "1"
    ''' or "0"; a stored "1" leaves the field at its previous value. Any exception gives False
    ''' without creating the option.
    ''' </summary>
    Public Function GetMultipleClientsPerInvoice() As Boolean Implements IGeneralLedgerDataAdapter1.GetMultipleClientsPerInvoice
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Dim retVal As String
            Try

                With cmd2
                    .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'MultipleClientsPerInvoice'"
                    .Connection.Open()
                    retVal = CStr(.ExecuteScalar())
                    Select Case retVal.ToLower

                        Case "false"
                            m_MultipleClientsPerInvoice = False
                        Case "true"
                            m_MultipleClientsPerInvoice = True
                    End Select
                End With
            Catch e As Exception
                m_MultipleClientsPerInvoice = False

            End Try
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_MultipleClientsPerInvoice)
    End Function
    ''' <summary>
    ''' Inserts the option when no row exists and updates it otherwise, so unlike the update-only
    ''' setters it works on a fresh database.
    ''' </summary>
    Public Sub SetMultipleClientsPerInvoice(ByVal allowMultipleClientsPerInvoice As Boolean) Implements IGeneralLedgerDataAdapter1.SetMultipleClientsPerInvoice

        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Try
                With cmd2
                    .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'MultipleClientsPerInvoice'"
                    .Connection.Open()
                    ' CInt of COUNT(*) is 0 or more; 0 picks the insert branch.
                    Dim RecCount As Integer = CInt(.ExecuteScalar())
                    Dim i, DBOptionID As Integer
                    If RecCount = 0 Then
                        .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                        ' New ID is one past the highest existing one. Example: highest DBOptionID
                        ' 41 gives 42.
                        DBOptionID = CInt(.ExecuteScalar()) + 1
                        ' Placeholder {1} takes the ID and {0} the value, so the arguments are
                        ' listed value first. The Boolean becomes "True" or "False", which the
                        ' getter matches in any case.
                        .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({1}, 'MultipleClientsPerInvoice', '{0}')", allowMultipleClientsPerInvoice.ToString, DBOptionID)
                    Else
                        .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'MultipleClientsPerInvoice'", allowMultipleClientsPerInvoice.ToString)
                    End If
                    ' Runs whichever statement was chosen above on the still-open connection.
                    i = .ExecuteNonQuery()
                End With
            Catch e As Exception
                Throw (e)
            End Try
        Finally
            cmd2.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Last account number read; starts as an empty string.
    ''' </summary>
    Private m_MYOBDepositAccNo As String = ""
    ''' <summary>
    ''' Returns the stored MYOBDepositAccount text. On any exception it returns "" and leaves
    ''' m_MYOBDepositAccNo as it was from an earlier read.
    ''' </summary>
    Public Function GetMYOBDepositAccNo() As String Implements IGeneralLedgerDataAdapter1.GetMYOBDepositAccNo
        Dim cmd2 As IDbCommand = Config.getDBCommand
        Try
            Try

                With cmd2
                    .CommandText = "SELECT DBOptionValue FROM DBOptions WHERE DBOption = 'MYOBDepositAccount'"
                    .Connection.Open()
                    m_MYOBDepositAccNo = CStr(.ExecuteScalar())
                End With
            Catch e As Exception
                ' Returning from inside Catch still runs the Finally, so the connection is closed.
                Return ""

            End Try
        Finally
            cmd2.Connection.Close()
        End Try

        Return (m_MYOBDepositAccNo)
    End Function
    ''' <summary>
    ''' Upserts the MYOBDepositAccount option like SetMultipleClientsPerInvoice, choosing INSERT
    ''' with MAX(DBOptionID) + 1 when no row exists.
    ''' </summary>
    Public Sub SetMYOBDepositAccNo(ByVal accountNo As String) Implements IGeneralLedgerDataAdapter1.SetMYOBDepositAccNo
        Dim cmd2 As IDbCommand = Config.getDBCommand
        ' Each single quote is doubled so the text stays inside one SQL string literal. Example:
        ' a'b becomes a''b in the statement and is stored as a'b.
        Dim safeAccountNo As String = Replace(accountNo, "'", "''")
        Try
            Try
                With cmd2
                    .CommandText = "SELECT COUNT (*) FROM DBOptions WHERE DBOption = 'MYOBDepositAccount'"
                    .Connection.Open()
                    Dim RecCount As Integer = CInt(.ExecuteScalar())
                    Dim i, DBOptionID As Integer
                    If RecCount = 0 Then
                        .CommandText = "SELECT MAX(DBOptionID) FROM DBOptions"
                        DBOptionID = CInt(.ExecuteScalar()) + 1
                        .CommandText = String.Format("INSERT INTO DBOptions(DBOptionID, DBOption, DBOptionValue) VALUES({1}, 'MYOBDepositAccount', '{0}')", safeAccountNo, DBOptionID)
                    Else
                        .CommandText = String.Format("UPDATE DBOptions SET DBOptionValue = '{0}' WHERE DBOption = 'MYOBDepositAccount'", safeAccountNo)
                    End If
                    i = .ExecuteNonQuery()
                End With
            Catch e As Exception
                Throw (e)
            End Try
        Finally
            cmd2.Connection.Close()
        End Try
    End Sub
    '+ Include Section
    '/ Class GeneralLedgerDataAdapter
    ''' <summary>
    ''' DataAdapter component.  Supports FILL, FillByPK and FillByXXX data-retrieval
    ''' operations and Update operations.  This component follows the "Disconnected Data
    ''' Adapter Pattern".  Data from the "Commands" defined for this DataAdapter
    ''' are _scanned_ into the client DataSet provided via the Fill() and FillByPK() methods.
    ''' Data from a given DataRow are _merged_ back to the database via the Update method.
    ''' </summary>
    Private ReadOnly m_SelectString39 As String = "TM1.[GLGUID], TM1.[InvoicePrinted], TM1.[InvoiceStatus], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], TM1.[GLAmount], TM1.[GLTransactionNotes], TM1.[GLPaymentBanked], TM1.[GLPaymentBankedDate], TM1.[GLID], TM1.[ChequeNumber], TM1.[GLPaidByClientEntryTypeID], TM1.[GLFullPartialPayment], TM1.[GLAutoGeneratedPaymentGUID], TM1.[GLAutoGeneratePayment], TM1.[GLAutoGeneratePaymentAmount], TM1.[GLLinkToInvoice], TM1.[GLTransactionNotes_Private], TM1.[ClientGUID], TM1.[GLEntryCreatedBy] AS GLEntryCreatedBy, TM1.[GLPractitionerID] AS GLPractitionerID, TM1.[GLLocationID] AS GLLocationID, TM1.[GLPaymentTypeGUID] AS GLPaymentTypeGUID"



    ''' <summary>
    ''' Typed set for the current call: replaced by InitializeMembers, then by the caller's set in
    ''' each Fill or Update, and read by every load and row routine.
    ''' </summary>
    Private GeneralLedgerSet As GeneralLedgerDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection on every call. Set through Transaction, or by Initialize
    ''' from the thread's named data slot when it is Nothing.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Shared current row. During loads it is a detached row that the scan fills before
    ''' AddRowGeneralledger attaches it; during Update it is the row being written, or its copy for
    ''' a delete.
    ''' </summary>
    Private rowGeneralLedger As GeneralLedgerDataSet.GeneralLedgerRow
    ''' <summary>
    ''' Recreated by each InitializeMembers and disposed by Cleanup, so every method that uses it or
    ''' connDefault must run between those two calls.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    ''' <summary>
    ''' Source of message formats such as "inex", "notnullempty", "noupdate", "del", "refinterror"
    ''' and "nulldset".
    ''' </summary>
    Private resourceManager As System.Resources.ResourceManager
    ''' <summary>
    ''' Looks up table display names from the "Tables" resource of this assembly for exception
    ''' messages.
    ''' </summary>
    Private resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' Created on first GetFillParameters; Fill(GeneralLedgerDataSet) reads the Value of its single
    ''' element to decide between a keyed and a full load.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Connection for the current call, taken from dsDefault with daCurrentTransaction.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection
    ''' <summary>
    ''' Commands and readers 1 to 7 are reused by the record-count methods, one pair per count
    ''' query; CheckIntegrityErrorsGeneralledger and CheckDeleteErrorsGeneralledger declare locals
    ''' of the same names instead.
    ''' </summary>
    Private cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect1 As System.Data.IDataReader


    Private cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect2 As System.Data.IDataReader


    Private cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect3 As System.Data.IDataReader


    Private cmGeneralLedgerSelect4 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect4 As System.Data.IDataReader


    Private cmGeneralLedgerSelect5 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect5 As System.Data.IDataReader


    Private cmGeneralLedgerSelect6 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect6 As System.Data.IDataReader


    Private cmGeneralLedgerSelect7 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect7 As System.Data.IDataReader


    ''' <summary>
    ''' Shared by every scan: ScanBy* and ScanStartGeneralledger create it, and ScanLoad, ScanNext,
    ''' SkipNext and ScanEnd read its HasMoreRows and its reader, so it must stay paired with
    ''' GeneralLedgerSelect9 until ScanEnd.
    ''' </summary>
    Private cmGeneralLedgerSelect9 As Deklarit.Data.ReadWriteCommand

    Private GeneralLedgerSelect9 As System.Data.IDataReader


    ''' <summary>
    ''' Raised after each successful insert, update or delete with that row and its StatementType.
    ''' </summary>
    Public Event GeneralLedgerUpdated As GeneralLedgerUpdateEventHandler
    ''' <summary>
    ''' Raised before each insert, update or delete statement, with Gx_mode as the StatementType.
    ''' </summary>
    Public Event GeneralLedgerUpdating As GeneralLedgerUpdateEventHandler


    ''' <summary>
    ''' 1 when the current scan or lookup has a row, 0 otherwise; FillByGLGUID returns its value as
    ''' the found flag.
    ''' </summary>
    Private RcdFound39 As Int16
    ''' <summary>
    ''' Mode of the row being handled: set from RowState in ReadRowGeneralledger, forced to Select
    ''' while scanning, Delete in Delete.
    ''' </summary>
    Private Gx_mode As StatementType
    ''' <summary>
    ''' Reset to 0 by Initialize and after every write by EndLevelGeneralledger.
    ''' </summary>
    Private IsModified As Int16
    Private scmdbuf As String
    ''' <summary>
    ''' Result of the last record-count query; reset to 0 by Initialize.
    ''' </summary>
    Private recordCount As Integer
    ''' <summary>
    ''' Holds only the last item line's GST times quantity during GetInvoiceGSTTotal; the running
    ''' sum lives in the row's InvoiceGSTTotal.
    ''' </summary>
    Private m_ItemGSTAmountTotal As Decimal
    ''' <summary>
    ''' WHERE clause of the last scan; empty for the unfiltered scan.
    ''' </summary>
    Private m_WhereString As String
    ''' <summary>
    ''' Saved Gx_mode, restored after a nested step that changes the mode.
    ''' </summary>
    Private sMode39 As StatementType


    ''' <summary>
    ''' The 22 *Original fields hold each non-key column's value before the write: the Original
    ''' version for existing rows, the current value for added rows. Initialize resets them to fresh
    ''' placeholder objects.
    ''' </summary>
    Private m_InvoicePrintedOriginal As Object
    Private m_InvoiceStatusOriginal As Object
    Private m_GLTransactionDateTimeOriginal As Object
    Private m_GLTransactionTypeIDOriginal As Object
    Private m_GLAmountOriginal As Object
    Private m_GLTransactionNotesOriginal As Object
    Private m_GLPaymentBankedOriginal As Object
    Private m_GLPaymentBankedDateOriginal As Object
    Private m_GLIDOriginal As Object
    Private m_ChequeNumberOriginal As Object
    Private m_GLPaidByClientEntryTypeIDOriginal As Object
    Private m_GLFullPartialPaymentOriginal As Object
    Private m_GLAutoGeneratedPaymentGUIDOriginal As Object
    Private m_GLAutoGeneratePaymentOriginal As Object
    Private m_GLAutoGeneratePaymentAmountOriginal As Object
    Private m_GLLinkToInvoiceOriginal As Object
    Private m_GLTransactionNotes_PrivateOriginal As Object
    Private m_ClientGUIDOriginal As Object
    Private m_GLEntryCreatedByOriginal As Object
    Private m_GLPractitionerIDOriginal As Object
    Private m_GLLocationIDOriginal As Object
    Private m_GLPaymentTypeGUIDOriginal As Object

    ''' <summary>
    ''' True when the row under Update is Deleted; set in ReadRowGeneralledger and read by Update to
    ''' choose Delete.
    ''' </summary>
    Private _Gxremove As Boolean


    ''' <summary>
    ''' Called at the start of every public load, count, update and next-number call. It replaces
    ''' the typed set, resets state through Initialize, and builds a new DataStore that Cleanup
    ''' later disposes.
    ''' </summary>
    Private Sub InitializeMembers()

        ' Initialize members needed in this call.
        Me.GeneralLedgerSet = New GeneralLedgerDataSet()
        ' Runs before the DataStore exists, so the thread-slot transaction is in place before any
        ' connection is requested.
        Me.Initialize()


        'Create a default DataStore for this DataAdapter
        Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    End Sub

#Region "ADO"
    ''' <summary>
    ''' Gets/Sets the transaction for this DataAdapter.
    ''' </summary>
    ''' <value>The current database transaction for the DataAdapter.</value>
    ''' <returns>The current transaction for the DataAdapter.</returns>
    Public Property Transaction() As IDbTransaction Implements IGeneralLedgerDataAdapter1.Transaction
        Get
            ' Whatever is set here is passed to GetReadWriteConnection on every later call.
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            ' Setting Nothing lets the next Initialize take the transaction from the thread slot
            ' again; once non-Nothing, later changes to that slot are ignored.
            Me.daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' Always passes unmapped source columns through; setting it has no effect.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property
    ''' <summary>
    ''' Always ignores missing schema; setting it has no effect.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property
    ''' <summary>
    ''' Returns an empty table mapping collection.
    ''' </summary>
    ''' <value>The table mapping collection of DataAdapter.</value>
    ''' <returns>The ITableMappingCollection of the DataAdapter.</returns>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IGeneralLedgerDataAdapter.TableMappings
        Get
            ' A new empty collection is built on every get, so mappings added to it are lost.
            Dim collection As ITableMappingCollection
            Dim _collection As New System.Data.Common.DataTableMappingCollection()
            collection = _collection
            Return collection
        End Get
    End Property
    ''' <summary>
    ''' This method is implemented to satisfy the IDataAdapter interface.  It does not have any
    ''' functional impact on this component when calling directly, i.e. not through the
    ''' IDataAdapter interface.  Used when working with the Microsoft Data components to
    ''' manually specify the schema to be used for a target DataSet.
    ''' </summary>
    ''' <param name="dataSet">The DataSet that should receive the schema.</param>
    ''' <param name="schemaType">Determines whether to add additional table schema information</param>
    ''' <returns>An array of DataTable objects describing the schema of the target table.</returns>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements IGeneralLedgerDataAdapter.FillSchema
        ' Create a target DataTable array with room for any existing DataTable instances.
        Dim schemaTables() As DataTable = New DataTable(dataSet.Tables.Count - 1) {}
        ' Copy the current collection of DataTable instances to the target array.
        dataSet.Tables.CopyTo(schemaTables, 0)
        ' Copies references to the DataSet's existing tables; nothing is read from the database.
        ' Example: a set with 2 tables yields a 2-element array; with 0 tables, New DataTable(-1)
        ' {} gives an empty array.
        Return schemaTables
    End Function
    ''' <summary>
    ''' Fill method used to populate a DataSet and to satisfy the IDataAdapter interface.
    ''' Calls the "Fill" method internally.  This method is typically called once when the
    ''' first DataAdapter is added to the DataAdapter collection of the Microsoft DataSet
    ''' component.  The action of adding a DataAdapter to the collection causes the
    ''' enclosing ComponentDesigner to cycle through the add action on each of the
    ''' DataAdapters.
    ''' </summary>
    ''' <param name="dataSet">The DataSet that should receive the data.</param>
    ''' <param name="dataRecord">The DataRecord used to check whether table was filled.</param>
    ''' <returns>Number of rows affected.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ' The record's GLGUID value must be a Guid; a DBNull or other type fails in CType before
        ' anything is loaded.
        Return Me.Fill(dataSet, CType(dataRecord.Item("GLGUID"), Guid))
    End Function
    ''' <summary>
    ''' Fill method, used to check whether DataRow was filled in by a Fill method call before
    ''' making a call to the corresponding Fill method.
    ''' </summary>
    ''' <param name="dataSet">The GeneralLedgerDataSet to work with.</param>
    ''' <param name="dataRecord">The GeneralLedgerDataRow to check.</param>
    ''' <returns>Number of rows affected.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerDataSet, ByVal dataRecord As System.Data.DataRow) As Integer Implements IGeneralLedgerDataAdapter1.Fill
        ' Same key extraction from a DataRow; the row must still have a readable current GLGUID,
        ' so a Deleted row can't be used.
        Return Me.Fill(dataSet, CType(dataRecord.Item("GLGUID"), Guid))
    End Function
    ''' <summary>
    ''' Loads the DataTable of a passed DataSet with data retrieved from the database.  Data are
    ''' _merged_ into the DataSet, which allows overlapping data to be handled correctly.
    ''' Your DataSet should not contain changes when passed to the Fill method.  For Command objects
    ''' with a command type of _DATASET_ or _TEXT_, use the overload method with 2 parameters of
    ''' type string.
    ''' </summary>
    ''' <param name="dataSet">The GeneralLedgerDataSet to work with.</param>
    ''' <returns>Number of rows affected.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerDataSet, ByVal gLGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.Fill
        ' FillByGLGUID returns False when no row matched; the message is the "inex" format filled
        ' with the table's display name.
        If Not Me.FillByGLGUID(dataSet, gLGUID) Then
            Throw New GeneralLedgerNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("GeneralLedger")))
        End If

        ' Nothing becomes 0 for Integer; success or failure is signalled only by the exception.
        Return Nothing
    End Function
    ''' <summary>
    ''' Loads the DataTable of a passed DataSet with data retrieved from the database.  Data are
    ''' _merged_ into the DataSet, which allows overlapping data to be handled correctly.  This
    ''' method calls one of the Fill methods (FillByXXX or FillDSXXX); this is determined by the value
    ''' of the CommandType property of the Select Command.
    ''' <p>Your DataSet should not contain changes when passed to the Fill method.</p>
    ''' </summary>
    ''' <param name="dataSet">The GeneralLedgerDataSet to work with.</param>
    ''' <returns>Number of rows affected.</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As GeneralLedgerDataSet) As Integer Implements IGeneralLedgerDataAdapter.Fill
        ' After GetFillParameters, the Value of its one parameter must hold a GUID or its text,
        ' and Fill then loads only that entry. An unset Value loads all entries.
        If Not (Me.fillDataParameters Is Nothing) AndAlso Not Me.fillDataParameters(0).Value Is Nothing Then
            ' The keyed Fill throws GeneralLedgerNotFoundException when no row has that GLGUID; a
            ' Value text that is not a GUID fails in the Guid constructor.
            Me.Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
        Else

            Try
                Me.InitializeMembers()

                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.GeneralLedgerSet = dataSet


                ' maxRows -1 loads every row: the row counter starts at 0 and only counts up, so
                ' it never equals -1.
                Me.LoadChildGeneralledger(0, -1)


                ' AcceptChanges marks the loaded rows Unchanged so a later Update skips them; it
                ' accepts every pending change in the whole set, including changes made before
                ' this call.
                dataSet.AcceptChanges()
            Finally
                Me.cleanup()
            End Try
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Loads a GeneralLedgerDataSet with a data row from the database.  This is determined by the
    ''' passed GLGUID.  Data are _scanned_ into the DataSet, which means
    ''' that rows (and columns) in the DataTable not defined as part of the SELECT command are
    ''' untouched.  Thus, your client code must ensure that the DataTable is as desired prior to
    ''' making this call.
    ''' </summary>
    ''' <param name="dataSet">The GeneralLedgerDataSet to work with.</param>
    ''' <param name="gLGUID">Key inputParameter.</param>
    ''' <returns>A boolean flag indicating if the Fill method succeed.</returns>
    Public Overridable Function FillByGLGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLGUID As Guid) As Boolean Implements IGeneralLedgerDataAdapter1.FillByGLGUID
        ' Called before the Try here, so if it throws, the Finally with cleanup is not reached.
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            ' The new row is detached: it only carries the search key until the scan copies the
            ' matching row into it.
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            ' ScanByGLGUID reads the key from this row; on a match the same row object receives
            ' the loaded values and becomes the first row added to the table.
            Me.rowGeneralLedger.GLGUID = gLGUID



            Me.LoadByGLGUID(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        ' Return Found flag...
        If (RcdFound39 = 0) Then
            ' RcdFound39 stays 0 only when no row matched. It is a plain field, so it is still
            ' readable after cleanup disposed the store.
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Loads every row with this GLAutoGeneratedPaymentGUID, in GLGUID order. Unlike FillByGLGUID
    ''' there is no not-found exception and the result is always 0 (Nothing), so callers must
    ''' inspect the table.
    ''' </summary>
    Public Overridable Function FillByGLAutoGeneratedPaymentGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLAutoGeneratedPaymentGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.FillByGLAutoGeneratedPaymentGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLAutoGeneratedPaymentGUID = gLAutoGeneratedPaymentGUID



            Me.LoadByGLAutoGeneratedPaymentGUID(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Paged form. Example: startRow 20 and maxRows 10 skip the first 20 matching rows and load at
    ''' most the next 10; maxRows 0 loads nothing.
    ''' </summary>
    Public Overridable Function FillPageByGLAutoGeneratedPaymentGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLAutoGeneratedPaymentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPageByGLAutoGeneratedPaymentGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLAutoGeneratedPaymentGUID = gLAutoGeneratedPaymentGUID



            Me.LoadByGLAutoGeneratedPaymentGUID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Wraps the count between InitializeMembers and CleanUp so the DataStore is always disposed.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLAutoGeneratedPaymentGUID(ByVal gLAutoGeneratedPaymentGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByGLAutoGeneratedPaymentGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLAutoGeneratedPaymentGUID(gLAutoGeneratedPaymentGUID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows with this GLAutoGeneratedPaymentGUID; no match gives 0. Example: three automatic
    ''' payments linked to one GUID return 3.
    ''' </summary>
    Private Function GetInternalRecordCountByGLAutoGeneratedPaymentGUID(ByVal gLAutoGeneratedPaymentGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect1 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLAutoGeneratedPaymentGUID] = ? ", False)
        If cmGeneralLedgerSelect1.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("GLAutoGeneratedPaymentGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect1.SetParameterGuid(0, gLAutoGeneratedPaymentGUID)
        GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()
        If GeneralLedgerSelect1.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect1.GetInt32(0)
        End If
        GeneralLedgerSelect1.Close()
        Return recordCount
    End Function


    ''' <summary>
    ''' Loads every row whose GLPaymentTypeGUID equals the value, in GLGUID order; returns 0
    ''' whatever the number of rows.
    ''' </summary>
    Public Overridable Function FillByGLPaymentTypeGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLPaymentTypeGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.FillByGLPaymentTypeGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLPaymentTypeGUID = gLPaymentTypeGUID



            Me.LoadByGLPaymentTypeGUID(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Paged form; startRow is how many matching rows to skip (0 = from the first), maxRows the
    ''' most to load, with -1 meaning no limit.
    ''' </summary>
    Public Overridable Function FillPageByGLPaymentTypeGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLPaymentTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPageByGLPaymentTypeGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLPaymentTypeGUID = gLPaymentTypeGUID



            Me.LoadByGLPaymentTypeGUID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a fresh store, counts by GLPaymentTypeGUID and disposes the store in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLPaymentTypeGUID(ByVal gLPaymentTypeGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByGLPaymentTypeGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLPaymentTypeGUID(gLPaymentTypeGUID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows with this GLPaymentTypeGUID; a null first column or no match yields 0.
    ''' </summary>
    Private Function GetInternalRecordCountByGLPaymentTypeGUID(ByVal gLPaymentTypeGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect2 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLPaymentTypeGUID] = ? ", False)
        If cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("GLPaymentTypeGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect2.SetParameter(0, gLPaymentTypeGUID)
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()
        If GeneralLedgerSelect2.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect2.GetInt32(0)
        End If
        GeneralLedgerSelect2.Close()
        Return recordCount
    End Function


    ''' <summary>
    ''' Loads every ledger row for one client, in GLGUID order. The key row's other columns are
    ''' unset until the scan fills them.
    ''' </summary>
    Public Overridable Function FillByClientGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal clientGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.FillByClientGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.ClientGUID = clientGUID



            Me.LoadByClientGUID(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Paged client load. Example: startRow 0 and maxRows 50 give the first 50 rows for that
    ''' client; startRow 50 gives the next 50, as long as no rows are added or removed between
    ''' calls.
    ''' </summary>
    Public Overridable Function FillPageByClientGUID(ByVal dataSet As GeneralLedgerDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPageByClientGUID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.ClientGUID = clientGUID



            Me.LoadByClientGUID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Counts a client's ledger rows inside a fresh DataStore, disposed in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByClientGUID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByClientGUID(clientGUID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows with this ClientGUID. Uses cmGeneralLedgerSelect3 like
    ''' GetInternalRecordCountByGLGUID; each call fetches its own command first, so the two never
    ''' share a pending query.
    ''' </summary>
    Private Function GetInternalRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect3 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [ClientGUID] = ? ", False)
        If cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect3.SetParameterGuid(0, clientGUID)
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.FetchData()
        If GeneralLedgerSelect3.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect3.GetInt32(0)
        End If
        GeneralLedgerSelect3.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every row with this GLPractitionerID, in GLGUID order; 0 is matched like any other
    ''' number.
    ''' </summary>
    Public Overridable Function FillByGLPractitionerID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLPractitionerID As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillByGLPractitionerID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLPractitionerID = gLPractitionerID



            Me.LoadByGLPractitionerID(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Paged practitioner load; skipping happens in LoadDataGeneralledger by reading past rows, so
    ''' a large startRow still reads every skipped row.
    ''' </summary>
    Public Overridable Function FillPageByGLPractitionerID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLPractitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPageByGLPractitionerID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLPractitionerID = gLPractitionerID



            Me.LoadByGLPractitionerID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Counts a practitioner's rows inside a fresh DataStore, disposed in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLPractitionerID(ByVal gLPractitionerID As Integer) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByGLPractitionerID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLPractitionerID(gLPractitionerID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows with this GLPractitionerID as an Int parameter; no match gives 0.
    ''' </summary>
    Private Function GetInternalRecordCountByGLPractitionerID(ByVal gLPractitionerID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect4 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLPractitionerID] = ? ", False)
        If cmGeneralLedgerSelect4.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("GLPractitionerID", SqlDbType.Int)
            cmGeneralLedgerSelect4.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect4.SetParameter(0, gLPractitionerID)
        GeneralLedgerSelect4 = cmGeneralLedgerSelect4.FetchData()
        If GeneralLedgerSelect4.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect4.GetInt32(0)
        End If
        GeneralLedgerSelect4.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every row whose GLEntryCreatedBy equals the value, in GLGUID order.
    ''' </summary>
    Public Overridable Function FillByGLEntryCreatedBy(ByVal dataSet As GeneralLedgerDataSet, ByVal gLEntryCreatedBy As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillByGLEntryCreatedBy
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLEntryCreatedBy = gLEntryCreatedBy



            Me.LoadByGLEntryCreatedBy(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Paged form of the creator load, with the same startRow/maxRows rules as FillPage.
    ''' </summary>
    Public Overridable Function FillPageByGLEntryCreatedBy(ByVal dataSet As GeneralLedgerDataSet, ByVal gLEntryCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPageByGLEntryCreatedBy
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLEntryCreatedBy = gLEntryCreatedBy



            Me.LoadByGLEntryCreatedBy(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Counts by GLEntryCreatedBy inside a fresh DataStore, disposed in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByGLEntryCreatedBy
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLEntryCreatedBy(gLEntryCreatedBy)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows with this GLEntryCreatedBy; a null first column becomes 0.
    ''' </summary>
    Private Function GetInternalRecordCountByGLEntryCreatedBy(ByVal gLEntryCreatedBy As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect5 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect5 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLEntryCreatedBy] = ? ", False)
        If cmGeneralLedgerSelect5.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("GLEntryCreatedBy", SqlDbType.Int)
            cmGeneralLedgerSelect5.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect5.SetParameter(0, gLEntryCreatedBy)
        GeneralLedgerSelect5 = cmGeneralLedgerSelect5.FetchData()
        If GeneralLedgerSelect5.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect5.GetInt32(0)
        End If
        GeneralLedgerSelect5.Close()
        Return recordCount
    End Function

    ''' <summary>
    ''' Loads every row with this GLLocationID, in GLGUID order.
    ''' </summary>
    Public Overridable Function FillByGLLocationID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLLocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillByGLLocationID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLLocationID = gLLocationID



            Me.LoadByGLLocationID(0, -1)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Paged location load. Example: startRow 5, maxRows 5 on 7 matching rows loads rows 6 and 7
    ''' only.
    ''' </summary>
    Public Overridable Function FillPageByGLLocationID(ByVal dataSet As GeneralLedgerDataSet, ByVal gLLocationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPageByGLLocationID
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet
            Me.rowGeneralLedger = Me.GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()

            Me.rowGeneralLedger.GLLocationID = gLLocationID



            Me.LoadByGLLocationID(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally

            cleanup()
        End Try


        Return Nothing
    End Function

    ''' <summary>
    ''' Counts by GLLocationID inside a fresh DataStore, disposed in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCountByGLLocationID(ByVal gLLocationID As Integer) As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCountByGLLocationID
        Try
            InitializeMembers()
            Return GetInternalRecordCountByGLLocationID(gLLocationID)
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' Counts rows with this GLLocationID; a location with no rows returns 0.
    ''' </summary>
    Private Function GetInternalRecordCountByGLLocationID(ByVal gLLocationID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect6 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect6 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] WHERE [GLLocationID] = ? ", False)
        If cmGeneralLedgerSelect6.IDbCommand.Parameters.Count = 0 Then
            Dim param As New SqlCeParameter("GLLocationID", SqlDbType.Int)
            cmGeneralLedgerSelect6.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect6.SetParameter(0, gLLocationID)
        GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
        If GeneralLedgerSelect6.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect6.GetInt32(0)
        End If
        GeneralLedgerSelect6.Close()
        Return recordCount
    End Function


    ''' <summary>
    ''' Visual Basic resolves a typed argument to the GeneralLedgerDataSet overload; this one takes
    ''' any DataSet and routes a typed one back there.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IGeneralLedgerDataAdapter.Fill
        ' A DataSet that is not a GeneralLedgerDataSet is filled through a new typed set and
        ' merged.
        GeneralLedgerSet = TryCast(dataSet, GeneralLedgerDataSet)

        If Not GeneralLedgerSet Is Nothing Then
            Return Me.Fill(GeneralLedgerSet)
        ElseIf dataSet Is Nothing Then
            ' TryCast of Nothing is Nothing, so a null argument fails the typed test first and is
            ' caught here.
            Throw New ArgumentNullException("dataSet")
        Else
            GeneralLedgerSet = New GeneralLedgerDataSet()
            Me.Fill(GeneralLedgerSet)
            ' Merge copies the loaded rows into the caller's set; afterwards GeneralLedgerSet
            ' still refers to the temporary typed set.
            dataSet.Merge(GeneralLedgerSet)
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Loads one page of all rows in GLGUID order. Example: startRow 0, maxRows 25 gives rows 1 to
    ''' 25; startRow 25 gives rows 26 to 50. Returns 0 (Nothing) whatever is loaded.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IGeneralLedgerDataAdapter1.FillPage
        Me.InitializeMembers()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.GeneralLedgerSet = dataSet


            Me.LoadChildGeneralledger(startRow, maxRows)

            dataSet.AcceptChanges()
        Finally
            Me.cleanup()
        End Try

        Return Nothing
    End Function


    ''' <summary>
    ''' Total row count inside a fresh DataStore, disposed in Finally.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IGeneralLedgerDataAdapter1.GetRecordCount
        Try
            InitializeMembers()
            Return GetInternalRecordCount()
        Finally
            CleanUp()
        End Try
    End Function
    ''' <summary>
    ''' COUNT(*) without a filter, so no parameter is needed; an empty table gives 0.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        'Prepare cmGeneralLedgerSelect7 as a GeneralLedgerDataSet
        cmGeneralLedgerSelect7 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [GeneralLedger] ", False)
        GeneralLedgerSelect7 = cmGeneralLedgerSelect7.FetchData()
        If GeneralLedgerSelect7.IsDBNull(0) Then
            recordCount = 0
        Else
            recordCount = GeneralLedgerSelect7.GetInt32(0)
        End If
        GeneralLedgerSelect7.Close()
        Return recordCount
    End Function


    ''' <summary>
    ''' Creates the single GLGUID parameter once and returns the same array every time, so a Value
    ''' set on it stays for the next Fill(GeneralLedgerDataSet).
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements IGeneralLedgerDataAdapter.GetFillParameters
        If (Me.fillDataParameters Is Nothing) Then
            Dim Param2 As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            Me.fillDataParameters = New SqlCeParameter() {Param2}
        End If
        Return Me.fillDataParameters
    End Function
    ''' <summary>
    ''' Calls the respective INSERT, UPDATE, DELETE commands for each inserted, updated, or
    ''' deleted row in the DataSet.
    ''' <br></br><br></br>
    ''' There are no separate INSERT, UPDATE, and DELETE commands. In this Update method,
    ''' the RowState property of each DataRow determines which action to take.  For this reason,
    ''' you must call the AcceptChanges method on your DataSet after each call to the Update
    ''' method in order to properly track RowState.
    ''' </summary>
    ''' <param name="dataSet">The GeneralLedgerDataSet of modified rows.</param>
    ''' <returns>Number of rows affected.</returns>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update, IGeneralLedgerDataAdapter.Update
        ' Runs before the type check, so dsDefault exists for the Cleanup in the Else branch.
        InitializeMembers()
        GeneralLedgerSet = TryCast(dataSet, GeneralLedgerDataSet)
        ' The connection is requested before the type check, inside daCurrentTransaction when one
        ' is set.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        If Not GeneralLedgerSet Is Nothing Then
            Try
                ' All rows in this call share one transaction. Example: if the third of five
                ' changed rows fails, the first two writes are rolled back, the exception is
                ' rethrown, and AcceptChanges is not run, so every row keeps its RowState.
                connDefault.BeginTransaction()

                ' The loop variable shadows the field; the next line copies it into the field
                ' because every row routine reads Me.rowGeneralLedger.
                For Each rowGeneralLedger As GeneralLedgerDataSet.GeneralLedgerRow In Me.GeneralLedgerSet.GeneralLedger

                    Me.rowGeneralLedger = rowGeneralLedger

                    ' Rows not reported as changed are skipped, so an accepted set writes nothing.
                    If (Deklarit.Data.Helpers.IsRowChanged(Me.rowGeneralLedger)) Then

                        ' Must run first: it sets Gx_mode, stores the original values and, for a
                        ' deleted row, swaps in a readable copy and sets _Gxremove.
                        Me.ReadRowGeneralledger()
                        If (Me.rowGeneralLedger.RowState = System.Data.DataRowState.Added) Then
                            Me.InsertGeneralledger()
                        Else
                            ' Set by ReadRowGeneralledger from RowState Deleted; any other
                            ' non-added changed row is updated.
                            If (Me._Gxremove) Then
                                Me.Delete()
                            Else
                                Me.UpdateGeneralledger()
                            End If
                        End If
                    End If
                Next

                ' Commit happens only after every changed row is written.
                connDefault.Commit()
                ' Accepting after Commit makes added and modified rows Unchanged and removes
                ' deleted ones, so a second Update writes nothing.
                dataSet.AcceptChanges()

            Catch e As Exception
                ' Rolls back every write of this call before rethrowing; the Finally below then
                ' disposes the store.
                connDefault.Rollback()

                Throw e

            Finally
                cleanup()
            End Try
        Else
            ' This branch is outside the Try, so the store is disposed here before the exception.
            Cleanup()
            Throw New ArgumentException(Me.resourceManager.GetString("nulldset"))
        End If

        Return Nothing
    End Function
#End Region


#Region "Reading"
    '/ Method LoadRowGeneralledger
    Private Sub LoadRowGeneralledger()
        ' Fills InvoiceGSTTotal on the detached row before it joins the table.
        Me.OnLoadActionsGeneralledger()


        ' Add the Generalledger to the DataSet.
        Me.AddRowGeneralledger()
    End Sub

    '/ Method ReadRowGeneralledger
    Private Sub ReadRowGeneralledger()
        ' Mode from the row's RowState; handlers of GeneralLedgerUpdating receive this value.
        Gx_mode = Deklarit.Utils.Mode.FromRowState(rowGeneralLedger.RowState)
        ' A Deleted row's current values can't be read, so the date fix-up only runs for other
        ' states.
        If (rowGeneralLedger.RowState <> DataRowState.Deleted) Then
            ' Both date columns are replaced by the result of ResetMillisecondsObject, which
            ' changes the row's current values before they are bound to the statement.
            rowGeneralLedger("GLTransactionDateTime") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowGeneralLedger("GLTransactionDateTime"))
            rowGeneralLedger("GLPaymentBankedDate") = Deklarit.Utils.DateTimeUtil.ResetMillisecondsObject(rowGeneralLedger("GLPaymentBankedDate"))

        End If
        ' An Added row has no Original version, so its current values fill the Original fields
        ' instead.
        If (rowGeneralLedger.RowState <> DataRowState.Added) Then

            m_InvoicePrintedOriginal = Me.rowGeneralLedger("InvoicePrinted", DataRowVersion.Original)
            m_InvoiceStatusOriginal = Me.rowGeneralLedger("InvoiceStatus", DataRowVersion.Original)
            m_GLTransactionDateTimeOriginal = Me.rowGeneralLedger("GLTransactionDateTime", DataRowVersion.Original)
            m_GLTransactionTypeIDOriginal = Me.rowGeneralLedger("GLTransactionTypeID", DataRowVersion.Original)
            m_GLAmountOriginal = Me.rowGeneralLedger("GLAmount", DataRowVersion.Original)
            m_GLTransactionNotesOriginal = Me.rowGeneralLedger("GLTransactionNotes", DataRowVersion.Original)
            m_GLPaymentBankedOriginal = Me.rowGeneralLedger("GLPaymentBanked", DataRowVersion.Original)
            m_GLPaymentBankedDateOriginal = Me.rowGeneralLedger("GLPaymentBankedDate", DataRowVersion.Original)
            m_GLIDOriginal = Me.rowGeneralLedger("GLID", DataRowVersion.Original)
            m_ChequeNumberOriginal = Me.rowGeneralLedger("ChequeNumber", DataRowVersion.Original)
            m_GLPaidByClientEntryTypeIDOriginal = Me.rowGeneralLedger("GLPaidByClientEntryTypeID", DataRowVersion.Original)
            m_GLFullPartialPaymentOriginal = Me.rowGeneralLedger("GLFullPartialPayment", DataRowVersion.Original)
            m_GLAutoGeneratedPaymentGUIDOriginal = Me.rowGeneralLedger("GLAutoGeneratedPaymentGUID", DataRowVersion.Original)
            m_GLAutoGeneratePaymentOriginal = Me.rowGeneralLedger("GLAutoGeneratePayment", DataRowVersion.Original)
            m_GLAutoGeneratePaymentAmountOriginal = Me.rowGeneralLedger("GLAutoGeneratePaymentAmount", DataRowVersion.Original)
            m_GLLinkToInvoiceOriginal = Me.rowGeneralLedger("GLLinkToInvoice", DataRowVersion.Original)
            m_GLTransactionNotes_PrivateOriginal = Me.rowGeneralLedger("GLTransactionNotes_Private", DataRowVersion.Original)
            m_ClientGUIDOriginal = Me.rowGeneralLedger("ClientGUID", DataRowVersion.Original)
            m_GLEntryCreatedByOriginal = Me.rowGeneralLedger("GLEntryCreatedBy", DataRowVersion.Original)
            m_GLPractitionerIDOriginal = Me.rowGeneralLedger("GLPractitionerID", DataRowVersion.Original)
            m_GLLocationIDOriginal = Me.rowGeneralLedger("GLLocationID", DataRowVersion.Original)
            m_GLPaymentTypeGUIDOriginal = Me.rowGeneralLedger("GLPaymentTypeGUID", DataRowVersion.Original)
        Else

            m_InvoicePrintedOriginal = Me.rowGeneralLedger("InvoicePrinted")
            m_InvoiceStatusOriginal = Me.rowGeneralLedger("InvoiceStatus")
            m_GLTransactionDateTimeOriginal = Me.rowGeneralLedger("GLTransactionDateTime")
            m_GLTransactionTypeIDOriginal = Me.rowGeneralLedger("GLTransactionTypeID")
            m_GLAmountOriginal = Me.rowGeneralLedger("GLAmount")
            m_GLTransactionNotesOriginal = Me.rowGeneralLedger("GLTransactionNotes")
            m_GLPaymentBankedOriginal = Me.rowGeneralLedger("GLPaymentBanked")
            m_GLPaymentBankedDateOriginal = Me.rowGeneralLedger("GLPaymentBankedDate")
            m_GLIDOriginal = Me.rowGeneralLedger("GLID")
            m_ChequeNumberOriginal = Me.rowGeneralLedger("ChequeNumber")
            m_GLPaidByClientEntryTypeIDOriginal = Me.rowGeneralLedger("GLPaidByClientEntryTypeID")
            m_GLFullPartialPaymentOriginal = Me.rowGeneralLedger("GLFullPartialPayment")
            m_GLAutoGeneratedPaymentGUIDOriginal = Me.rowGeneralLedger("GLAutoGeneratedPaymentGUID")
            m_GLAutoGeneratePaymentOriginal = Me.rowGeneralLedger("GLAutoGeneratePayment")
            m_GLAutoGeneratePaymentAmountOriginal = Me.rowGeneralLedger("GLAutoGeneratePaymentAmount")
            m_GLLinkToInvoiceOriginal = Me.rowGeneralLedger("GLLinkToInvoice")
            m_GLTransactionNotes_PrivateOriginal = Me.rowGeneralLedger("GLTransactionNotes_Private")
            m_ClientGUIDOriginal = Me.rowGeneralLedger("ClientGUID")
            m_GLEntryCreatedByOriginal = Me.rowGeneralLedger("GLEntryCreatedBy")
            m_GLPractitionerIDOriginal = Me.rowGeneralLedger("GLPractitionerID")
            m_GLLocationIDOriginal = Me.rowGeneralLedger("GLLocationID")
            m_GLPaymentTypeGUIDOriginal = Me.rowGeneralLedger("GLPaymentTypeGUID")
        End If
        ' Deleted rows later take the Delete path in Update.
        _Gxremove = (rowGeneralLedger.RowState = DataRowState.Deleted)
        If (_Gxremove) Then
            ' The clone replaces the deleted row in the field so that Delete and the event
            ' handlers can read its GLGUID and other columns.
            rowGeneralLedger = DirectCast(Deklarit.Utils.DataSetUtil.CloneOriginalDataRow(rowGeneralLedger), GeneralLedgerDataSet.GeneralLedgerRow)
        End If

    End Sub


    '/ Method LoadGeneralledger
    Private Sub LoadGeneralledger()

        ' Computes the invoice GST total for the row just read by GetByPrimaryKey.
        Me.GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)

    End Sub


    '/ Method OnLoadActionsGeneralledger
    Private Sub OnLoadActionsGeneralledger()


            ' Runs for every loaded row before AddRowGeneralledger, so each row in the table
            ' arrives with its GST total.
            Me.GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)

    End Sub


    '/ Method CheckExtendedTableGeneralledger
    Private Sub CheckExtendedTableGeneralledger()

        ' Recomputes the GST total, then rejects Guid.Empty in GLGUID or ClientGUID. It runs
        ' before the Updating event and before any SQL, so an empty key never reaches the
        ' database.
        Me.GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)

        If Guid.Empty.Equals(rowGeneralLedger.GLGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "GLGUID"))
        End If
        If Guid.Empty.Equals(rowGeneralLedger.ClientGUID) Then
            Throw New Deklarit.EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If


    End Sub


    '/ Method CheckIntegrityErrorsGeneralledger
    Private Sub CheckIntegrityErrorsGeneralledger()


        ' Locals shadow the fields of the same names, so these checks don't disturb the shared
        ' scan reader or the count commands.
        Dim GeneralLedgerSelect4 As System.Data.IDataReader
        Dim GeneralLedgerSelect5 As System.Data.IDataReader
        Dim GeneralLedgerSelect6 As System.Data.IDataReader
        Dim GeneralLedgerSelect7 As System.Data.IDataReader
        Dim GeneralLedgerSelect8 As System.Data.IDataReader
        Dim cmGeneralLedgerSelect4 As Deklarit.Data.ReadWriteCommand
        Dim cmGeneralLedgerSelect5 As Deklarit.Data.ReadWriteCommand
        Dim cmGeneralLedgerSelect6 As Deklarit.Data.ReadWriteCommand
        Dim cmGeneralLedgerSelect7 As Deklarit.Data.ReadWriteCommand
        Dim cmGeneralLedgerSelect8 As Deklarit.Data.ReadWriteCommand
        ' Check Client Foreign Key
        cmGeneralLedgerSelect8 = connDefault.GetNewCommand("SELECT [ClientGUID] FROM [Client] WHERE [ClientGUID] = ? ", False)
        If (cmGeneralLedgerSelect8.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect8.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect8.SetParameterGuid(0, rowGeneralLedger("ClientGUID"))
        GeneralLedgerSelect8 = cmGeneralLedgerSelect8.FetchData()
        ' The Client row must exist for every entry; unlike the checks below there is no exemption
        ' for an empty or zero value.
        If (Not cmGeneralLedgerSelect8.HasMoreRows) Then
            GeneralLedgerSelect8.Close()
            Throw New ClientForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Client")))
        End If

        GeneralLedgerSelect8.Close()


        ' Check Users Foreign Key
        If Not rowGeneralLedger.IsGLEntryCreatedByNull Then
            ' Only a non-null GLEntryCreatedBy is checked against Users.
            cmGeneralLedgerSelect6 = connDefault.GetNewCommand("SELECT [UserID] AS GLEntryCreatedBy FROM [Users] WHERE [UserID] = ? ", False)
            If (cmGeneralLedgerSelect6.IDbCommand.Parameters.Count = 0) Then
                Dim param As New SqlCeParameter("GLEntryCreatedBy", SqlDbType.Int)
                cmGeneralLedgerSelect6.IDbCommand.Parameters.Add(param)
            End If
            cmGeneralLedgerSelect6.SetParameter(0, rowGeneralLedger("GLEntryCreatedBy"))
            GeneralLedgerSelect6 = cmGeneralLedgerSelect6.FetchData()
            ' 0 is exempt. Example: GLEntryCreatedBy 0 with no Users row 0 passes; 7 with no Users
            ' row 7 throws.
            If (Not cmGeneralLedgerSelect6.HasMoreRows AndAlso 0 <> rowGeneralLedger.GLEntryCreatedBy) Then
                GeneralLedgerSelect6.Close()
                Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Users")))
            End If

            GeneralLedgerSelect6.Close()
        End If

        ' Check Locations Foreign Key
        If Not rowGeneralLedger.IsGLLocationIDNull Then
            cmGeneralLedgerSelect5 = connDefault.GetNewCommand("SELECT [LocationID] AS GLLocationID FROM [Locations] WHERE [LocationID] = ? ", False)
            If (cmGeneralLedgerSelect5.IDbCommand.Parameters.Count = 0) Then
                Dim param As New SqlCeParameter("GLLocationID", SqlDbType.Int)
                cmGeneralLedgerSelect5.IDbCommand.Parameters.Add(param)
            End If
            cmGeneralLedgerSelect5.SetParameter(0, rowGeneralLedger("GLLocationID"))
            GeneralLedgerSelect5 = cmGeneralLedgerSelect5.FetchData()
            ' Same rule for locations: 0 passes even without a Locations row 0.
            If (Not cmGeneralLedgerSelect5.HasMoreRows AndAlso 0 <> rowGeneralLedger.GLLocationID) Then
                GeneralLedgerSelect5.Close()
                Throw New LocationsForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Location")))
            End If

            GeneralLedgerSelect5.Close()
        End If

        ' Check Users Foreign Key
        If Not rowGeneralLedger.IsGLPractitionerIDNull Then
            cmGeneralLedgerSelect7 = connDefault.GetNewCommand("SELECT [UserID] AS GLPractitionerID FROM [Users] WHERE [UserID] = ? ", False)
            If (cmGeneralLedgerSelect7.IDbCommand.Parameters.Count = 0) Then
                Dim param As New SqlCeParameter("GLPractitionerID", SqlDbType.Int)
                cmGeneralLedgerSelect7.IDbCommand.Parameters.Add(param)
            End If
            cmGeneralLedgerSelect7.SetParameter(0, rowGeneralLedger("GLPractitionerID"))
            GeneralLedgerSelect7 = cmGeneralLedgerSelect7.FetchData()
            ' Practitioners are also looked up in Users, with 0 exempt like GLEntryCreatedBy.
            If (Not cmGeneralLedgerSelect7.HasMoreRows AndAlso 0 <> rowGeneralLedger.GLPractitionerID) Then
                GeneralLedgerSelect7.Close()
                Throw New UsersForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Users")))
            End If

            GeneralLedgerSelect7.Close()
        End If

        ' Check PaymentTypes Foreign Key
        If Not rowGeneralLedger.IsGLPaymentTypeGUIDNull Then
            cmGeneralLedgerSelect4 = connDefault.GetNewCommand("SELECT [PaymentTypeGUID] AS GLPaymentTypeGUID FROM [PaymentTypes] WHERE [PaymentTypeGUID] = ? ", False)
            If (cmGeneralLedgerSelect4.IDbCommand.Parameters.Count = 0) Then
                Dim param As New SqlCeParameter("GLPaymentTypeGUID", SqlDbType.UniqueIdentifier)
                cmGeneralLedgerSelect4.IDbCommand.Parameters.Add(param)
            End If
            cmGeneralLedgerSelect4.SetParameter(0, rowGeneralLedger("GLPaymentTypeGUID"))
            GeneralLedgerSelect4 = cmGeneralLedgerSelect4.FetchData()
            If (Not cmGeneralLedgerSelect4.HasMoreRows) Then
                ' Guid.Empty is exempt, matching the 0 exemption of the integer keys.
                If Not rowGeneralLedger.GLPaymentTypeGUID.Equals(Guid.Empty) Then
                    GeneralLedgerSelect4.Close()
                    Throw New PaymentTypesForeignKeyNotFoundException(String.Format(System.Globalization.CultureInfo.InvariantCulture, Me.resourceManager.GetString("inex"), Me.resourceManagerTables.GetString("Payment Types")))
                End If
            End If

            GeneralLedgerSelect4.Close()
        End If

        ' Reached only when no specific check failed. Every path through this method ends in an
        ' exception, so after a reported foreign-key error the insert or update never logs or
        ' raises GeneralLedgerUpdated.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))

    End Sub

    '/ Method GetByPrimaryKeyGeneralledger
    Private Sub GetByPrimaryKey()


        ' Reads the row whose GLGUID is in rowGeneralLedger into that same row, sets RcdFound39 to
        ' 1 or 0, and computes the GST total under Select mode.
        Dim cmGeneralLedgerSelect9 As Deklarit.Data.ReadWriteCommand
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand("SELECT [GLGUID], [InvoicePrinted], [InvoiceStatus], [GLTransactionDateTime], [GLTransactionTypeID], [GLAmount], [GLTransactionNotes], [GLPaymentBanked], [GLPaymentBankedDate], [GLID], [ChequeNumber], [GLPaidByClientEntryTypeID], [GLFullPartialPayment], [GLAutoGeneratedPaymentGUID], [GLAutoGeneratePayment], [GLAutoGeneratePaymentAmount], [GLLinkToInvoice], [GLTransactionNotes_Private], [ClientGUID], [GLEntryCreatedBy] AS GLEntryCreatedBy, [GLPractitionerID] AS GLPractitionerID, [GLLocationID] AS GLLocationID, [GLPaymentTypeGUID] AS GLPaymentTypeGUID FROM [GeneralLedger] WHERE [GLGUID] = ? ", False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        Dim GeneralLedgerSelect9 As System.Data.IDataReader

        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        ' HasMoreRows is true when the reader has a current row.
        If (cmGeneralLedgerSelect9.HasMoreRows) Then
            Me.RcdFound39 = 1

            ' Reader positions 0 to 22 follow the SELECT column order above; adding or moving a
            ' column means renumbering every line here.
            rowGeneralLedger("GLGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 0)
            rowGeneralLedger("InvoicePrinted") = dsDefault.Db.GetBoolean(GeneralLedgerSelect9, 1)
            rowGeneralLedger("InvoiceStatus") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 2)
            rowGeneralLedger("GLTransactionDateTime") = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect9, 3)
            rowGeneralLedger("GLTransactionTypeID") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9, 4)
            rowGeneralLedger("GLAmount") = dsDefault.Db.GetDecimal(GeneralLedgerSelect9, 5)
            rowGeneralLedger("GLTransactionNotes") = dsDefault.Db.GetStringNE(GeneralLedgerSelect9, 6)
            rowGeneralLedger("GLPaymentBanked") = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect9, 7)
            rowGeneralLedger("GLPaymentBankedDate") = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect9, 8)
            rowGeneralLedger("GLID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 9)
            rowGeneralLedger("ChequeNumber") = dsDefault.Db.GetString(GeneralLedgerSelect9, 10)
            rowGeneralLedger("GLPaidByClientEntryTypeID") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9, 11)
            rowGeneralLedger("GLFullPartialPayment") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9, 12)
            rowGeneralLedger("GLAutoGeneratedPaymentGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 13)
            rowGeneralLedger("GLAutoGeneratePayment") = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect9, 14)
            rowGeneralLedger("GLAutoGeneratePaymentAmount") = dsDefault.Db.GetDecimal(GeneralLedgerSelect9, 15)
            rowGeneralLedger("GLLinkToInvoice") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 16)
            rowGeneralLedger("GLTransactionNotes_Private") = dsDefault.Db.GetString(GeneralLedgerSelect9, 17)
            rowGeneralLedger("ClientGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 18)
            rowGeneralLedger("GLEntryCreatedBy") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 19)
            rowGeneralLedger("GLPractitionerID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 20)
            rowGeneralLedger("GLLocationID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 21)
            rowGeneralLedger("GLPaymentTypeGUID") = dsDefault.Db.GetGuid(GeneralLedgerSelect9, 22)

            ' Gx_mode is saved and forced to Select while LoadGeneralledger runs, then restored,
            ' so the caller's mode survives the load.
            sMode39 = Gx_mode
            Gx_mode = StatementType.Select
            Me.LoadGeneralledger()
            Gx_mode = sMode39

        Else

            Me.RcdFound39 = 0
        End If
        GeneralLedgerSelect9.Close()

    End Sub
#End Region


#Region "Updating"


    '/ Method InsertGeneralledger
    Private Sub InsertGeneralledger()

        ' Order: key checks and GST total, then the Updating event, then the INSERT; an exception
        ' in either of the first two stops the insert.
        Me.CheckExtendedTableGeneralledger()
        ' Handlers get rowGeneralLedger itself; values they change on it are bound below because
        ' the parameters are set after this event.
        Me.AfterConfirmGeneralledger()


        Dim cmGeneralLedgerInsert As Deklarit.Data.ReadWriteCommand
        ' 23 placeholders in the column order listed; SetParameter* below fills them by index 0 to
        ' 22.
        cmGeneralLedgerInsert = connDefault.GetNewCommand("INSERT INTO [GeneralLedger] ([GLGUID], [InvoicePrinted], [InvoiceStatus], [GLTransactionDateTime], [GLTransactionTypeID], [GLAmount], [GLTransactionNotes], [GLPaymentBanked], [GLPaymentBankedDate], [GLID], [ChequeNumber], [GLPaidByClientEntryTypeID], [GLFullPartialPayment], [GLAutoGeneratedPaymentGUID], [GLAutoGeneratePayment], [GLAutoGeneratePaymentAmount], [GLLinkToInvoice], [GLTransactionNotes_Private], [ClientGUID], [GLEntryCreatedBy], [GLPractitionerID], [GLLocationID], [GLPaymentTypeGUID]) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", False)
        ' Parameters are created only when the command has none yet. Their Add order defines each
        ' index, so it must match the column list.
        If (cmGeneralLedgerInsert.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param)
            Dim param1 As New SqlCeParameter("InvoicePrinted", SqlDbType.Bit)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param1)
            Dim param2 As New SqlCeParameter("InvoiceStatus", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param2)
            Dim param3 As New SqlCeParameter("GLTransactionDateTime", SqlDbType.DateTime)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param3)
            Dim param4 As New SqlCeParameter("GLTransactionTypeID", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param4)
            Dim param5 As New SqlCeParameter("GLAmount", SqlDbType.Money)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param5)
            Dim param6 As New SqlCeParameter("GLTransactionNotes", SqlDbType.NText)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param6)
            Dim param7 As New SqlCeParameter("GLPaymentBanked", SqlDbType.Bit)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param7)
            Dim param8 As New SqlCeParameter("GLPaymentBankedDate", SqlDbType.DateTime)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param8)
            Dim param9 As New SqlCeParameter("GLID", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param9)
            Dim param10 As New SqlCeParameter("ChequeNumber", SqlDbType.NVarChar, 50)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param10)
            Dim param11 As New SqlCeParameter("GLPaidByClientEntryTypeID", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param11)
            Dim param12 As New SqlCeParameter("GLFullPartialPayment", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param12)
            Dim param13 As New SqlCeParameter("GLAutoGeneratedPaymentGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param13)
            Dim param14 As New SqlCeParameter("GLAutoGeneratePayment", SqlDbType.Bit)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param14)
            Dim param15 As New SqlCeParameter("GLAutoGeneratePaymentAmount", SqlDbType.Money)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param15)
            Dim param16 As New SqlCeParameter("GLLinkToInvoice", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param16)
            Dim param17 As New SqlCeParameter("GLTransactionNotes_Private", SqlDbType.NVarChar, 250)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param17)
            Dim param18 As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param18)
            Dim param19 As New SqlCeParameter("GLEntryCreatedBy", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param19)
            Dim param20 As New SqlCeParameter("GLPractitionerID", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param20)
            Dim param21 As New SqlCeParameter("GLLocationID", SqlDbType.Int)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param21)
            Dim param22 As New SqlCeParameter("GLPaymentTypeGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerInsert.IDbCommand.Parameters.Add(param22)
        End If

        ' Adds the CheckConstraints and CheckFK flags to the command's ErrorMask so DupKey and
        ' ForeignKeyError can be tested after ExecuteStmt.
        cmGeneralLedgerInsert.ErrorMask = cmGeneralLedgerInsert.ErrorMask Or Deklarit.Data.ErrorMask.CheckConstraints
        cmGeneralLedgerInsert.ErrorMask = cmGeneralLedgerInsert.ErrorMask Or Deklarit.Data.ErrorMask.CheckFK
        ' Index 0 is GLGUID; the remaining indexes follow the INSERT column list.
        cmGeneralLedgerInsert.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        cmGeneralLedgerInsert.SetParameter(1, rowGeneralLedger("InvoicePrinted"))
        cmGeneralLedgerInsert.SetParameter(2, rowGeneralLedger("InvoiceStatus"))
        cmGeneralLedgerInsert.SetParameterDate(3, rowGeneralLedger("GLTransactionDateTime"))
        cmGeneralLedgerInsert.SetParameterNumeric(4, rowGeneralLedger("GLTransactionTypeID"))
        cmGeneralLedgerInsert.SetParameter(5, rowGeneralLedger("GLAmount"))
        cmGeneralLedgerInsert.SetParameterString(6, rowGeneralLedger("GLTransactionNotes"))
        cmGeneralLedgerInsert.SetParameter(7, rowGeneralLedger("GLPaymentBanked"))
        cmGeneralLedgerInsert.SetParameterDate(8, rowGeneralLedger("GLPaymentBankedDate"))
        cmGeneralLedgerInsert.SetParameter(9, rowGeneralLedger("GLID"))
        cmGeneralLedgerInsert.SetParameter(10, rowGeneralLedger("ChequeNumber"))
        cmGeneralLedgerInsert.SetParameterNumeric(11, rowGeneralLedger("GLPaidByClientEntryTypeID"))
        cmGeneralLedgerInsert.SetParameterNumeric(12, rowGeneralLedger("GLFullPartialPayment"))
        cmGeneralLedgerInsert.SetParameterGuid(13, rowGeneralLedger("GLAutoGeneratedPaymentGUID"))
        cmGeneralLedgerInsert.SetParameter(14, rowGeneralLedger("GLAutoGeneratePayment"))
        cmGeneralLedgerInsert.SetParameter(15, rowGeneralLedger("GLAutoGeneratePaymentAmount"))
        cmGeneralLedgerInsert.SetParameterGuid(16, rowGeneralLedger("GLLinkToInvoice"))
        cmGeneralLedgerInsert.SetParameter(17, rowGeneralLedger("GLTransactionNotes_Private"))
        cmGeneralLedgerInsert.SetParameterGuid(18, rowGeneralLedger("ClientGUID"))
        cmGeneralLedgerInsert.SetParameter(19, rowGeneralLedger("GLEntryCreatedBy"))
        cmGeneralLedgerInsert.SetParameter(20, rowGeneralLedger("GLPractitionerID"))
        cmGeneralLedgerInsert.SetParameter(21, rowGeneralLedger("GLLocationID"))
        cmGeneralLedgerInsert.SetParameter(22, rowGeneralLedger("GLPaymentTypeGUID"))
        cmGeneralLedgerInsert.ExecuteStmt()


        ' A GLGUID that already exists raises GeneralLedgerDuplicateKeyException with the
        ' "noupdate" message, and Update then rolls back the transaction.
        If (cmGeneralLedgerInsert.DupKey) Then
            Throw New GeneralLedgerDuplicateKeyException(resourceManager.GetString("noupdate"))

        Else
            ' The integrity check always throws, so the log call and event below run only for a
            ' clean insert.
            If (cmGeneralLedgerInsert.ForeignKeyError) Then
                Me.CheckIntegrityErrorsGeneralledger()
            End If
        End If

        ' Log records the table name, the "I" code and the row.
        Logger.Log("GeneralLedger", "I", rowGeneralLedger)
        Me.OnGeneralLedgerUpdated(New GeneralLedgerEventArgs(rowGeneralLedger, StatementType.Insert))
        ' Clears IsModified once the row is written.
        Me.EndLevelGeneralledger()

    End Sub

    '/ Method UpdateGeneralledger
    Private Sub UpdateGeneralledger()

        ' Same order as the insert: key checks and GST total, then the Updating event, then the
        ' UPDATE.
        Me.CheckExtendedTableGeneralledger()
        Me.AfterConfirmGeneralledger()

        Dim cmGeneralLedgerUpdate As Deklarit.Data.ReadWriteCommand
        ' 22 SET placeholders take indexes 0 to 21; GLGUID binds last at index 22 for the WHERE
        ' clause.
        cmGeneralLedgerUpdate = Me.connDefault.GetNewCommand("UPDATE [GeneralLedger] SET [InvoicePrinted]=?, [InvoiceStatus]=?, [GLTransactionDateTime]=?, [GLTransactionTypeID]=?, [GLAmount]=?, [GLTransactionNotes]=?, [GLPaymentBanked]=?, [GLPaymentBankedDate]=?, [GLID]=?, [ChequeNumber]=?, [GLPaidByClientEntryTypeID]=?, [GLFullPartialPayment]=?, [GLAutoGeneratedPaymentGUID]=?, [GLAutoGeneratePayment]=?, [GLAutoGeneratePaymentAmount]=?, [GLLinkToInvoice]=?, [GLTransactionNotes_Private]=?, [ClientGUID]=?, [GLEntryCreatedBy]=?, [GLPractitionerID]=?, [GLLocationID]=?, [GLPaymentTypeGUID]=?  WHERE [GLGUID] = ?", False)
        If (cmGeneralLedgerUpdate.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("InvoicePrinted", SqlDbType.Bit)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param)
            Dim param1 As New SqlCeParameter("InvoiceStatus", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param1)
            Dim param2 As New SqlCeParameter("GLTransactionDateTime", SqlDbType.DateTime)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param2)
            Dim param3 As New SqlCeParameter("GLTransactionTypeID", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param3)
            Dim param4 As New SqlCeParameter("GLAmount", SqlDbType.Money)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param4)
            Dim param5 As New SqlCeParameter("GLTransactionNotes", SqlDbType.NText)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param5)
            Dim param6 As New SqlCeParameter("GLPaymentBanked", SqlDbType.Bit)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param6)
            Dim param7 As New SqlCeParameter("GLPaymentBankedDate", SqlDbType.DateTime)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param7)
            Dim param8 As New SqlCeParameter("GLID", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param8)
            Dim param9 As New SqlCeParameter("ChequeNumber", SqlDbType.NVarChar, 50)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param9)
            Dim param10 As New SqlCeParameter("GLPaidByClientEntryTypeID", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param10)
            Dim param11 As New SqlCeParameter("GLFullPartialPayment", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param11)
            Dim param12 As New SqlCeParameter("GLAutoGeneratedPaymentGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param12)
            Dim param13 As New SqlCeParameter("GLAutoGeneratePayment", SqlDbType.Bit)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param13)
            Dim param14 As New SqlCeParameter("GLAutoGeneratePaymentAmount", SqlDbType.Money)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param14)
            Dim param15 As New SqlCeParameter("GLLinkToInvoice", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param15)
            Dim param16 As New SqlCeParameter("GLTransactionNotes_Private", SqlDbType.NVarChar, 250)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param16)
            Dim param17 As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param17)
            Dim param18 As New SqlCeParameter("GLEntryCreatedBy", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param18)
            Dim param19 As New SqlCeParameter("GLPractitionerID", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param19)
            Dim param20 As New SqlCeParameter("GLLocationID", SqlDbType.Int)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param20)
            Dim param21 As New SqlCeParameter("GLPaymentTypeGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param21)
            Dim param22 As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerUpdate.IDbCommand.Parameters.Add(param22)
        End If

        ' Only CheckConstraints is added here, and no duplicate-key test follows, since GLGUID is
        ' only matched, not written.
        cmGeneralLedgerUpdate.ErrorMask = cmGeneralLedgerUpdate.ErrorMask Or Deklarit.Data.ErrorMask.CheckConstraints
        cmGeneralLedgerUpdate.SetParameter(0, rowGeneralLedger("InvoicePrinted"))
        cmGeneralLedgerUpdate.SetParameter(1, rowGeneralLedger("InvoiceStatus"))
        cmGeneralLedgerUpdate.SetParameterDate(2, rowGeneralLedger("GLTransactionDateTime"))
        cmGeneralLedgerUpdate.SetParameterNumeric(3, rowGeneralLedger("GLTransactionTypeID"))
        cmGeneralLedgerUpdate.SetParameter(4, rowGeneralLedger("GLAmount"))
        cmGeneralLedgerUpdate.SetParameterString(5, rowGeneralLedger("GLTransactionNotes"))
        cmGeneralLedgerUpdate.SetParameter(6, rowGeneralLedger("GLPaymentBanked"))
        cmGeneralLedgerUpdate.SetParameterDate(7, rowGeneralLedger("GLPaymentBankedDate"))
        cmGeneralLedgerUpdate.SetParameter(8, rowGeneralLedger("GLID"))
        cmGeneralLedgerUpdate.SetParameter(9, rowGeneralLedger("ChequeNumber"))
        cmGeneralLedgerUpdate.SetParameterNumeric(10, rowGeneralLedger("GLPaidByClientEntryTypeID"))
        cmGeneralLedgerUpdate.SetParameterNumeric(11, rowGeneralLedger("GLFullPartialPayment"))
        cmGeneralLedgerUpdate.SetParameterGuid(12, rowGeneralLedger("GLAutoGeneratedPaymentGUID"))
        cmGeneralLedgerUpdate.SetParameter(13, rowGeneralLedger("GLAutoGeneratePayment"))
        cmGeneralLedgerUpdate.SetParameter(14, rowGeneralLedger("GLAutoGeneratePaymentAmount"))
        cmGeneralLedgerUpdate.SetParameterGuid(15, rowGeneralLedger("GLLinkToInvoice"))
        cmGeneralLedgerUpdate.SetParameter(16, rowGeneralLedger("GLTransactionNotes_Private"))
        cmGeneralLedgerUpdate.SetParameterGuid(17, rowGeneralLedger("ClientGUID"))
        cmGeneralLedgerUpdate.SetParameter(18, rowGeneralLedger("GLEntryCreatedBy"))
        cmGeneralLedgerUpdate.SetParameter(19, rowGeneralLedger("GLPractitionerID"))
        cmGeneralLedgerUpdate.SetParameter(20, rowGeneralLedger("GLLocationID"))
        cmGeneralLedgerUpdate.SetParameter(21, rowGeneralLedger("GLPaymentTypeGUID"))
        ' The WHERE key comes from the current row.
        cmGeneralLedgerUpdate.SetParameterGuid(22, rowGeneralLedger("GLGUID"))
        cmGeneralLedgerUpdate.ExecuteStmt()


        ' Handled by the same integrity check as inserts, which always throws.
        If (cmGeneralLedgerUpdate.ForeignKeyError) Then
            Me.CheckIntegrityErrorsGeneralledger()
        End If

        ' Log records the "U" code for the row.
        Logger.Log("GeneralLedger", "U", rowGeneralLedger)
        Me.OnGeneralLedgerUpdated(New GeneralLedgerEventArgs(rowGeneralLedger, StatementType.Update))
        Me.EndLevelGeneralledger()

    End Sub
#End Region

#Region "Deleting"


    '/ Method Delete
    Private Sub Delete()
        ' Set before the delete controls so the Updating event reports Delete.
        Gx_mode = StatementType.Delete
        ' Computes the GST total on the copy made in ReadRowGeneralledger before the event fires.
        Me.OnDeleteControlsGeneralledger()
        Me.AfterConfirmGeneralledger()


        Dim cmGeneralLedgerDelete As Deklarit.Data.ReadWriteCommand
        ' Deletes by GLGUID only; the original values collected earlier play no part in the WHERE
        ' clause.
        cmGeneralLedgerDelete = connDefault.GetNewCommand("DELETE FROM [GeneralLedger]  WHERE [GLGUID] = ?", False)
        If (cmGeneralLedgerDelete.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerDelete.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerDelete.ErrorMask = cmGeneralLedgerDelete.ErrorMask Or Deklarit.Data.ErrorMask.CheckConstraints
        cmGeneralLedgerDelete.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        cmGeneralLedgerDelete.ExecuteStmt()


        ' A foreign-key error leads to CheckDeleteErrorsGeneralledger, which throws when it finds
        ' a dependent row; if it finds none it returns and the method goes on to log and raise the
        ' event.
        If (cmGeneralLedgerDelete.ForeignKeyError) Then
            Me.CheckDeleteErrorsGeneralledger()
        End If

        ' Log records the "D" code and the row before it is marked deleted.
        Logger.Log("GeneralLedger", "D", rowGeneralLedger)
        Me.OnGeneralLedgerUpdated(New GeneralLedgerEventArgs(rowGeneralLedger, StatementType.Delete))

        ' Marks the row held in rowGeneralLedger, which for a delete is the copy from
        ' ReadRowGeneralledger.
        rowGeneralLedger.Delete()

        ' Gx_mode is already Delete here, so this save and restore leaves it Delete around
        ' EndLevelGeneralledger.
        Me.sMode39 = Gx_mode
        Gx_mode = StatementType.Delete

        Me.EndLevelGeneralledger()
        Gx_mode = sMode39

    End Sub


    '/ Method OnDeleteControlsGeneralledger
    Private Sub OnDeleteControlsGeneralledger()


            ' Computes the GST total before a delete so the event handlers see it on the row.
            Me.GetInvoiceGSTTotal(rowGeneralLedger.GLGUID)

    End Sub


    '/ Method CheckDeleteErrorsGeneralledger
    Private Sub CheckDeleteErrorsGeneralledger()

        ' Three checks run in order: InvoicesItems by GLGUID, GeneralLedgerPayment by
        ' GLPaymentForGLGUID, then GeneralLedgerPayment by GLGUID. The first one with a row
        ' throws, naming that table.
        Dim cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
        Dim cmGeneralLedgerSelect3 As Deklarit.Data.ReadWriteCommand

        ' Checks integrity with InvoicesItems Detail table
        Dim cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
        cmGeneralLedgerSelect1 = connDefault.GetNewCommand("SELECT [InvoiceItemGUID] FROM [InvoicesItems] WHERE [GLGUID] = ? ", False)
        If (cmGeneralLedgerSelect1.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect1.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        Dim GeneralLedgerSelect1 As System.Data.IDataReader
        GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()
        ' Any single InvoicesItems row pointing at this entry blocks the delete.
        If (cmGeneralLedgerSelect1.HasMoreRows) Then
            GeneralLedgerSelect1.Close()
            Throw New InvoicesItemsInvalidDeleteException(String.Format(resourceManager.GetString("del"), "Invoices Items"))
        End If
        GeneralLedgerSelect1.Close()

        ' Checks integrity with GeneralLedgerPayment Detail table
        cmGeneralLedgerSelect2 = connDefault.GetNewCommand("SELECT [GeneralLedgerPaymentGUID] FROM [GeneralLedgerPayment] WHERE [GLPaymentForGLGUID] = ? ", False)
        If (cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect2.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        Dim GeneralLedgerSelect2 As System.Data.IDataReader
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()
        ' A payment that names this entry in GLPaymentForGLGUID blocks the delete.
        If (cmGeneralLedgerSelect2.HasMoreRows) Then
            GeneralLedgerSelect2.Close()
            Throw New GeneralLedgerPaymentInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedgerPayment"))
        End If
        GeneralLedgerSelect2.Close()

        ' Checks integrity with GeneralLedgerPayment Detail table
        cmGeneralLedgerSelect3 = connDefault.GetNewCommand("SELECT [GeneralLedgerPaymentGUID] FROM [GeneralLedgerPayment] WHERE [GLGUID] = ? ", False)
        If (cmGeneralLedgerSelect3.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect3.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect3.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        Dim GeneralLedgerSelect3 As System.Data.IDataReader
        GeneralLedgerSelect3 = cmGeneralLedgerSelect3.FetchData()
        ' A payment whose own GLGUID is this entry also blocks it, with the same exception type as
        ' the check above.
        If (cmGeneralLedgerSelect3.HasMoreRows) Then
            GeneralLedgerSelect3.Close()
            Throw New GeneralLedgerPaymentInvalidDeleteException(String.Format(resourceManager.GetString("del"), "GeneralLedgerPayment"))
        End If
        GeneralLedgerSelect3.Close()

    End Sub

    '/ Method EndLevelGeneralledger
    Private Sub EndLevelGeneralledger()

        ' Marks the current row level as finished after each insert, update or delete.
        Me.IsModified = 0

    End Sub
#End Region

#Region "Scanning"


    '/ Method ScanByGLGUID
    Private Sub ScanByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[GLGUID] = ?"


        Dim queryString As String
        ' Builds "SELECT <23 columns> FROM [GeneralLedger] TM1 WHERE TM1.[GLGUID] = ? ORDER BY
        ' TM1.[GLGUID]". The SQL has no paging; LoadDataGeneralledger pages by reading past rows.
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameterGuid(0, rowGeneralLedger("GLGUID"))
        ' Opens the shared reader; ScanLoadGeneralledger then copies its first row if there is
        ' one.
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        ' Cleared so that only ScanLoadGeneralledger can report a found row.
        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub


    ''' <summary>
    ''' Same scan shape filtered on GLAutoGeneratedPaymentGUID, taking the key from
    ''' rowGeneralLedger.
    ''' </summary>
    Private Sub ScanByGLAutoGeneratedPaymentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[GLAutoGeneratedPaymentGUID] = ?"


        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLAutoGeneratedPaymentGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameterGuid(0, rowGeneralLedger("GLAutoGeneratedPaymentGUID"))
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub

    ''' <summary>
    ''' Scan filtered on GLPaymentTypeGUID, with the key read from rowGeneralLedger.
    ''' </summary>
    Private Sub ScanByGLPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[GLPaymentTypeGUID] = ?"


        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLPaymentTypeGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameter(0, rowGeneralLedger("GLPaymentTypeGUID"))
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub

    ''' <summary>
    ''' Scan filtered on ClientGUID; the caller must have put the client key into rowGeneralLedger
    ''' first.
    ''' </summary>
    Private Sub ScanByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[ClientGUID] = ?"


        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameterGuid(0, rowGeneralLedger("ClientGUID"))
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub

    ''' <summary>
    ''' Scan filtered on GLPractitionerID, bound as an Int parameter.
    ''' </summary>
    Private Sub ScanByGLPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[GLPractitionerID] = ?"


        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLPractitionerID", SqlDbType.Int)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameter(0, rowGeneralLedger("GLPractitionerID"))
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub

    ''' <summary>
    ''' Scan filtered on GLEntryCreatedBy, bound as an Int parameter.
    ''' </summary>
    Private Sub ScanByGLEntryCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[GLEntryCreatedBy] = ?"


        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLEntryCreatedBy", SqlDbType.Int)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameter(0, rowGeneralLedger("GLEntryCreatedBy"))
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub

    ''' <summary>
    ''' Scan filtered on GLLocationID, bound as an Int parameter.
    ''' </summary>
    Private Sub ScanByGLLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)


        ' Scan 1st Order, 1 key.
        Me.m_WhereString = " WHERE TM1.[GLLocationID] = ?"


        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        If (cmGeneralLedgerSelect9.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLLocationID", SqlDbType.Int)
            cmGeneralLedgerSelect9.IDbCommand.Parameters.Add(param)
        End If
        cmGeneralLedgerSelect9.SetParameter(0, rowGeneralLedger("GLLocationID"))
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()

        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub
    '/ Method ScanStartGeneralledger
    Private Sub ScanStartGeneralledger(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' An empty WHERE makes this the full-table scan used by Fill and FillPage; no parameter is
        ' added.
        Me.m_WhereString = ""
        Dim queryString As String
        queryString = ("SELECT " + (m_SelectString39 + ("  FROM [GeneralLedger] TM1" + (m_WhereString + "  ORDER BY TM1.[GLGUID] "))))
        cmGeneralLedgerSelect9 = connDefault.GetNewCommand(queryString, False)
        GeneralLedgerSelect9 = cmGeneralLedgerSelect9.FetchData()
        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()
    End Sub


    '/ Method ScanNextGeneralledger
    Private Sub ScanNextGeneralledger()
        ' Advances the reader and records in HasMoreRows whether a row is there, then copies it
        ' into rowGeneralLedger.
        cmGeneralLedgerSelect9.HasMoreRows = GeneralLedgerSelect9.Read()
        Me.RcdFound39 = 0
        Me.ScanLoadGeneralledger()

    End Sub

    ''' <summary>
    ''' Advances past one row without copying it; LoadDataGeneralledger calls it startRow times.
    ''' </summary>
    Private Sub SkipNextGeneralledger()
        cmGeneralLedgerSelect9.HasMoreRows = GeneralLedgerSelect9.Read()
        Me.RcdFound39 = 0
        If (cmGeneralLedgerSelect9.HasMoreRows) Then
            Me.RcdFound39 = 1
        End If

    End Sub

    '/ Method ScanLoadGeneralledger
    Private Sub ScanLoadGeneralledger()
        ' Sets Select mode. With no current row it leaves rowGeneralLedger untouched and
        ' RcdFound39 at the 0 its callers set.
        Gx_mode = StatementType.Select
        If (cmGeneralLedgerSelect9.HasMoreRows) Then
            Me.RcdFound39 = 1
            ' Positions 0 to 22 follow the order of m_SelectString39, the same layout
            ' GetByPrimaryKey reads.
            rowGeneralLedger("GLGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 0)
            rowGeneralLedger("InvoicePrinted") = dsDefault.Db.GetBoolean(GeneralLedgerSelect9, 1)
            rowGeneralLedger("InvoiceStatus") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 2)
            rowGeneralLedger("GLTransactionDateTime") = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect9, 3)
            rowGeneralLedger("GLTransactionTypeID") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9, 4)
            rowGeneralLedger("GLAmount") = dsDefault.Db.GetDecimal(GeneralLedgerSelect9, 5)
            rowGeneralLedger("GLTransactionNotes") = dsDefault.Db.GetStringNE(GeneralLedgerSelect9, 6)
            rowGeneralLedger("GLPaymentBanked") = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect9, 7)
            rowGeneralLedger("GLPaymentBankedDate") = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect9, 8)
            rowGeneralLedger("GLID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 9)
            rowGeneralLedger("ChequeNumber") = dsDefault.Db.GetString(GeneralLedgerSelect9, 10)
            rowGeneralLedger("GLPaidByClientEntryTypeID") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9, 11)
            rowGeneralLedger("GLFullPartialPayment") = dsDefault.Db.GetInt32NE(GeneralLedgerSelect9, 12)
            rowGeneralLedger("GLAutoGeneratedPaymentGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 13)
            rowGeneralLedger("GLAutoGeneratePayment") = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect9, 14)
            rowGeneralLedger("GLAutoGeneratePaymentAmount") = dsDefault.Db.GetDecimal(GeneralLedgerSelect9, 15)
            rowGeneralLedger("GLLinkToInvoice") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 16)
            rowGeneralLedger("GLTransactionNotes_Private") = dsDefault.Db.GetString(GeneralLedgerSelect9, 17)
            rowGeneralLedger("ClientGUID") = dsDefault.Db.GetGuidNE(GeneralLedgerSelect9, 18)
            rowGeneralLedger("GLEntryCreatedBy") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 19)
            rowGeneralLedger("GLPractitionerID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 20)
            rowGeneralLedger("GLLocationID") = dsDefault.Db.GetInt32(GeneralLedgerSelect9, 21)
            rowGeneralLedger("GLPaymentTypeGUID") = dsDefault.Db.GetGuid(GeneralLedgerSelect9, 22)
        End If
    End Sub

    '/ Method ScanEndGeneralledger
    Private Sub ScanEndGeneralledger()
        ' Closes the shared reader so the connection can run other commands.
        GeneralLedgerSelect9.Close()
    End Sub

#End Region


    '/ Method AfterConfirmGeneralledger
    Private Sub AfterConfirmGeneralledger()

        ' Raises GeneralLedgerUpdating with the current row and Gx_mode before the insert, update
        ' or delete statement runs.
        Me.OnGeneralLedgerUpdating(New GeneralLedgerEventArgs(rowGeneralLedger, Gx_mode))


    End Sub


#Region "LoadChildData"

    Private Sub CreateNewRowGeneralledger()
        ' A new detached row; it joins the table only through AddRowGeneralledger.
        Me.rowGeneralLedger = GeneralLedgerSet.GeneralLedger.NewGeneralLedgerRow()
    End Sub
#End Region

#Region "LoadChildData"


    '/ Method LoadChildGeneralledger
    Private Sub LoadChildGeneralledger(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Gives the scan a fresh row to fill; the full scan needs no key in it.
        CreateNewRowGeneralledger()

        Dim gx_enforceConstraints As Boolean
        ' EnforceConstraints is saved here and restored after the load.
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints


        ' BeginLoadData suspends notifications, index upkeep and constraint checks on the table
        ' until EndLoadData.
        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanStartGeneralledger(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        ' Puts back the EnforceConstraints value saved before the load.
        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return

    End Sub


    '/ Method LoadDataGeneralledger
    Private Sub LoadDataGeneralledger(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' The scan has already loaded the first reader row, so each pass moves one row further.
        ' Example: startRow 2 moves from row 0 to row 2, or stops early when the reader runs out.
        While ((Me.RcdFound39 <> 0) AndAlso (0 < startRow))
            Me.SkipNextGeneralledger()
            startRow = (startRow - 1)
        End While

        Dim rows As Integer = 0

        ' Copies the reader's current row again, because the skip loop moved without copying and
        ' rowGeneralLedger may still hold row 0.
        If (Me.RcdFound39 <> 0) Then
            Me.ScanLoadGeneralledger()

            ' Stops when the reader is exhausted or maxRows rows are added. maxRows 0 adds
            ' nothing; -1 never matches the counter, so all rows load.
            Do While (((Me.RcdFound39 <> 0) AndAlso (rows <> maxRows)))
                rows = (rows + 1)
                Me.LoadRowGeneralledger()

                ' A fresh row is needed before the next read, or that read would overwrite the row
                ' just added to the table.
                CreateNewRowGeneralledger()
                Me.ScanNextGeneralledger()

            Loop
        End If

        ' Reports found when at least one row was added; otherwise RcdFound39 stays at whatever
        ' the last read left, which is 0 once the reader is exhausted.
        If (rows > 0) Then
            Me.RcdFound39 = 1
        End If

        ' Always closes the reader, even when nothing was loaded.
        Me.ScanEndGeneralledger()
    End Sub


    ''' <summary>
    ''' Keyed load used by FillByGLGUID, wrapped in BeginLoadData/EndLoadData with
    ''' EnforceConstraints restored afterwards like the other LoadBy* routines.
    ''' </summary>
    Private Sub LoadByGLGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByGLGUID(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub

    ''' <summary>
    ''' Location load with the same wrapping; the key was put in rowGeneralLedger by the caller.
    ''' </summary>
    Private Sub LoadByGLLocationID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByGLLocationID(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub

    ''' <summary>
    ''' Creator load with the same wrapping.
    ''' </summary>
    Private Sub LoadByGLEntryCreatedBy(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByGLEntryCreatedBy(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub

    ''' <summary>
    ''' Practitioner load with the same wrapping.
    ''' </summary>
    Private Sub LoadByGLPractitionerID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByGLPractitionerID(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub

    ''' <summary>
    ''' Client load with the same wrapping.
    ''' </summary>
    Private Sub LoadByClientGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByClientGUID(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub

    ''' <summary>
    ''' Payment-type load with the same wrapping.
    ''' </summary>
    Private Sub LoadByGLPaymentTypeGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByGLPaymentTypeGUID(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub

    Private Sub LoadByGLAutoGeneratedPaymentGUID(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim gx_enforceConstraints As Boolean
        gx_enforceConstraints = Me.GeneralLedgerSet.EnforceConstraints

        Me.GeneralLedgerSet.GeneralLedger.BeginLoadData()
        Me.ScanByGLAutoGeneratedPaymentGUID(startRow, maxRows)
        Me.LoadDataGeneralledger(startRow, maxRows)

        Me.GeneralLedgerSet.GeneralLedger.EndLoadData()

        Me.GeneralLedgerSet.EnforceConstraints = gx_enforceConstraints
        Return
    End Sub
#End Region

    ' add the generalledger row to the dataset
    Private Sub AddRowGeneralledger()

        ' Attaches the detached current row to the GeneralLedger table.
        Me.GeneralLedgerSet.GeneralLedger.AddGeneralLedgerRow(Me.rowGeneralLedger)

    End Sub


    ''' <summary>
    ''' Sums ItemGSTAmount times ItemQuantity over the InvoicesItems rows with this GLGUID into
    ''' rowGeneralLedger.InvoiceGSTTotal, so rowGeneralLedger must already be the row the GUID
    ''' belongs to.
    ''' </summary>
    Private Sub GetInvoiceGSTTotal(ByVal GLGUID As Guid)


        ' Starts from zero, so an entry with no item rows ends with a total of 0.
        rowGeneralLedger.InvoiceGSTTotal = Decimal.Zero

        Dim cmdDefault As Deklarit.Data.ReadWriteCommand
        Dim drDefault As System.Data.IDataReader

        cmdDefault = Me.connDefault.GetNewCommand("SELECT [InvoiceItemGUID], [ItemQuantity], [ItemGSTAmount] FROM [InvoicesItems] WHERE [GLGUID] = ? ", False)
        If (cmdDefault.IDbCommand.Parameters.Count = 0) Then
            Dim param As New SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier)
            cmdDefault.IDbCommand.Parameters.Add(param)
        End If

        cmdDefault.SetParameterGuid(0, GLGUID)
        drDefault = cmdDefault.FetchData()

        Do While cmdDefault.HasMoreRows

            ' Column 2 is ItemGSTAmount and column 1 ItemQuantity. Example: items (1.50 × 2) and
            ' (3.00 × 1) add 3.00 and then 3.00, for a total of 6.00.
            m_ItemGSTAmountTotal = drDefault.GetDecimal(2) * drDefault.GetInt32(1)

            rowGeneralLedger.InvoiceGSTTotal = rowGeneralLedger.InvoiceGSTTotal + m_ItemGSTAmountTotal
            ' Advances the reader; the loop ends when Read returns False.
            cmdDefault.HasMoreRows = drDefault.Read()

        Loop

        ' Closes the item reader before the caller's next command on the same connection.
        drDefault.Close()

    End Sub


#Region "Custom Statements"

#End Region


    '/ Method GeneralLedgerUpdated
    Private Sub OnGeneralLedgerUpdated(ByVal e As GeneralLedgerEventArgs)
        ' GeneralLedgerUpdatedEvent is the delegate field Visual Basic creates for the event; with
        ' no handlers attached nothing is raised.
        If (Not (Me.GeneralLedgerUpdatedEvent) Is Nothing) Then
            RaiseEvent GeneralLedgerUpdated(Me, e)
        End If
    End Sub

    '/ Method GeneralLedgerUpdating
    Private Sub OnGeneralLedgerUpdating(ByVal e As GeneralLedgerEventArgs)
        ' Same handler check for the Updating event, which fires before each write.
        If (Not (Me.GeneralLedgerUpdatingEvent) Is Nothing) Then
            RaiseEvent GeneralLedgerUpdating(Me, e)
        End If
    End Sub

    ''' <summary>
    ''' Disposes the DataStore built by InitializeMembers. Cleanup, CleanUp and cleanup are one
    ''' method, since Visual Basic names are case-insensitive.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        ' Shared message resource used for every exception text in this class.
        resourceManager = Deklarit.Utils.ResourceManager.Instance()


        ' Loads table display names from the "Tables" resource of this assembly.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())


        ' Resets the per-call state, so results from an earlier call don't leak into this one.
        RcdFound39 = 0
        scmdbuf = ""
        recordCount = 0
        _Gxremove = False
        ' Each *Original field gets a new placeholder object until ReadRowGeneralledger stores the
        ' real values.
        m_InvoicePrintedOriginal = New Object()
        m_InvoiceStatusOriginal = New Object()
        m_GLTransactionDateTimeOriginal = New Object()
        m_GLTransactionTypeIDOriginal = New Object()
        m_GLAmountOriginal = New Object()
        m_GLTransactionNotesOriginal = New Object()
        m_GLPaymentBankedOriginal = New Object()
        m_GLPaymentBankedDateOriginal = New Object()
        m_GLIDOriginal = New Object()
        m_ChequeNumberOriginal = New Object()
        m_GLPaidByClientEntryTypeIDOriginal = New Object()
        m_GLFullPartialPaymentOriginal = New Object()
        m_GLAutoGeneratedPaymentGUIDOriginal = New Object()
        m_GLAutoGeneratePaymentOriginal = New Object()
        m_GLAutoGeneratePaymentAmountOriginal = New Object()
        m_GLLinkToInvoiceOriginal = New Object()
        m_GLTransactionNotes_PrivateOriginal = New Object()
        m_ClientGUIDOriginal = New Object()
        m_GLEntryCreatedByOriginal = New Object()
        m_GLPractitionerIDOriginal = New Object()
        m_GLLocationIDOriginal = New Object()
        m_GLPaymentTypeGUIDOriginal = New Object()
        IsModified = 0
        Me.m_WhereString = ""

        Me.m_ItemGSTAmountTotal = 0


        ' Initialize transaction property wtih default transaction (if exists).
        If (Me.Transaction Is Nothing) Then
            ' Only fills Transaction when none is set; the thread's named slot is read, and an
            ' empty slot leaves it Nothing.
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub

#Region "Declarations"


    '/ Class GeneralLedgerDataAdapter.GeneralLedgerEventArgs
    ''' <summary>
    ''' Provides data for the GeneralLedgerUpdated and GeneralLedgerUpdating events.
    ''' </summary>
    Public Class GeneralLedgerEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' StatementType the adapter passed in: Gx_mode for the Updating event, the fixed Insert,
        ''' Update or Delete for Updated.
        ''' </summary>
        Private m_statementType As System.Data.StatementType
        ''' <summary>
        ''' Row the event is about; the adapter keeps its own reference too.
        ''' </summary>
        Private m_dataRow As GeneralLedgerDataSet.GeneralLedgerRow

        ''' <summary>
        ''' Initializes a new instance of the GeneralLedgerEventArgs class.
        ''' </summary>
        ''' <param name="row">The row of data to update.</param>
        ''' <param name="statementType">The StatementType being executed by Update.</param>
        Public Sub New(ByVal row As GeneralLedgerDataSet.GeneralLedgerRow, ByVal statementType As System.Data.StatementType)
            ' Stores the row and statement type as given; no copy of the row is made.
            MyBase.New()
            Me.m_dataRow = row
            Me.m_statementType = statementType
        End Sub

        ''' <summary>
        ''' Gets the StatementType that is executing Update.
        ''' </summary>
        ''' <value>The StatementType that is currently being executed.</value>
        Public ReadOnly Property StatementType() As System.Data.StatementType
            Get
                Return Me.m_statementType
            End Get
        End Property

        ''' <summary>
        ''' Gets or sets the row of data to update.  Use Read property to get a value for the
        ''' returned row.
        ''' </summary>
        ''' <value>The DataRow to update.</value>
        Public Property Row() As GeneralLedgerDataSet.GeneralLedgerRow
            Get
                ' The same row object the adapter is writing, so changes made during
                ' GeneralLedgerUpdating are bound to the statement.
                Return Me.m_dataRow
            End Get
            Set(ByVal Value As GeneralLedgerDataSet.GeneralLedgerRow)
                ' Replacing Row only changes this argument object; the adapter keeps writing its
                ' own rowGeneralLedger.
                Me.m_dataRow = Value
            End Set
        End Property
    End Class


    '/ Exception class GeneralLedgerDataAdapter.GeneralLedgerNotFoundException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.GeneralLedgerNotFoundException
    ''' </summary>
    <Serializable()> _
      Public Class GeneralLedgerNotFoundException
        Inherits Deklarit.DataNotFoundException

        ''' <summary>
        ''' Thrown by Fill(dataSet, gLGUID) when no row has that GLGUID.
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
        ''' Deserialization constructor required for this Serializable exception.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    '/ Exception class GeneralLedgerDataAdapter.ClientForeignKeyNotFoundException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.ClientForeignKeyNotFoundException
    ''' </summary>
    <Serializable()> _
      Public Class ClientForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Thrown by CheckIntegrityErrorsGeneralledger when no Client row has the entry's
        ''' ClientGUID.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.UsersForeignKeyNotFoundException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.UsersForeignKeyNotFoundException
    ''' </summary>
    <Serializable()> _
      Public Class UsersForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Thrown when a non-zero GLEntryCreatedBy or GLPractitionerID has no Users row.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.LocationsForeignKeyNotFoundException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.LocationsForeignKeyNotFoundException
    ''' </summary>
    <Serializable()> _
      Public Class LocationsForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Thrown when a non-zero GLLocationID has no Locations row.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.PaymentTypesForeignKeyNotFoundException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.PaymentTypesForeignKeyNotFoundException
    ''' </summary>
    <Serializable()> _
      Public Class PaymentTypesForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Thrown when a non-empty GLPaymentTypeGUID has no PaymentTypes row.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.ForeignKeyNotFoundException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.ForeignKeyNotFoundException
    ''' </summary>
    <Serializable()> _
      Public Class ForeignKeyNotFoundException
        Inherits Deklarit.ForeignKeyNotFoundException

        ''' <summary>
        ''' Thrown with the "refinterror" message when a foreign-key error was reported but none of
        ''' the specific lookups failed.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.GeneralLedgerDuplicateKeyException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.GeneralLedgerDuplicateKeyException
    ''' </summary>
    <Serializable()> _
      Public Class GeneralLedgerDuplicateKeyException
        Inherits Deklarit.DuplicateKeyException

        ''' <summary>
        ''' Thrown by InsertGeneralledger when the insert reports a duplicate GLGUID.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.InvoicesItemsInvalidDeleteException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.InvoicesItemsInvalidDeleteException
    ''' </summary>
    <Serializable()> _
      Public Class InvoicesItemsInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Thrown when a delete hits an InvoicesItems row that points at the entry.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class
    '/ Exception class GeneralLedgerDataAdapter.GeneralLedgerPaymentInvalidDeleteException
    ''' <summary>
    ''' Type GeneralLedgerDataAdapter.GeneralLedgerPaymentInvalidDeleteException
    ''' </summary>
    <Serializable()> _
      Public Class GeneralLedgerPaymentInvalidDeleteException
        Inherits Deklarit.InvalidDeleteException

        ''' <summary>
        ''' Thrown when a delete hits a GeneralLedgerPayment row linked to the entry by either GUID
        ''' column.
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

        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
        End Sub
    End Class

    ''' <summary>
    ''' Signature shared by GeneralLedgerUpdated and GeneralLedgerUpdating; the sender is the
    ''' adapter and e carries the row and statement type.
    ''' </summary>
    Public Delegate Sub GeneralLedgerUpdateEventHandler(ByVal sender As Object, ByVal e As GeneralLedgerEventArgs)

#End Region

End Class
End Namespace
