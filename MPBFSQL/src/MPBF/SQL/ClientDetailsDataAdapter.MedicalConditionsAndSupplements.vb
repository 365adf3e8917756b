' Writes and reads two kinds of child rows of a client, its medical conditions and its
' supplements, between the typed ClientDetails data set and SQL Server tables, with parameterized
' INSERT, UPDATE and DELETE statements keyed on each row's own GUID. Each write runs the checks
' first, then raises the Updating event, executes the statement, turns duplicate-key and
' foreign-key results into exceptions and raises the Updated event. Reading follows a cursor
' pattern: a ScanStart or SubLvlScanStart plus SubLvlFetch call opens a reader, ScanNext or
' SkipNext advance it, and ScanEnd closes it. All of these share the current-row fields
' rowClientMedicalConditions and rowClientSupplements, the Gx_mode statement type, the command and
' reader fields, and the RcdFound22 and RcdFound24 flags, where 1 means the last step found a row.
Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Transactions

Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.SqlClient
Imports Deklarit.Utils

Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports System.Runtime.CompilerServices

Imports Deklarit.Security

Imports vellaLix.MPBF.SQL

Namespace MPBF.SQL

Partial Public Class ClientDetailsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IClientDetailsDataAdapter
    
    
#Region "InsertClientmedicalconditions"
    
    ''' <summary>
    ''' Inserts the current medical-condition row. The extended-table checks and the Updating event
    ''' both run before any SQL, so a handler or check that throws leaves the table untouched.
    ''' </summary>
    Private Sub InsertClientmedicalconditions()
        
     ' Check methods configuration
        CheckExtendedTableClientmedicalconditions()
        
            
        ' Gx_mode is not set here, so the Updating event carries whatever mode the caller left in
        ' it.
        AfterConfirmClientmedicalconditions()
        
    Dim cmdTmpClientMedicalConditions As ReadWriteCommand

        cmdTmpClientMedicalConditions = connDefault.GetCommand("INSERT INTO [ClientMedicalConditions] ([ClientGUID], [ClientMedicalConditionGUID], [MedicalConditionGUID]) VALUES (@ClientGUID, @ClientMedicalConditionGUID, @MedicalConditionGUID)", False)
        
        With cmdTmpClientMedicalConditions
            ' Parameters are added only when the command has none, so a command that GetCommand
            ' hands back with its parameters already present does not get them twice. The
            ' SetParameter indexes below depend on this Add order.
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
            End If
            ' Masking the foreign-key and duplicate-key errors lets the code read them back
            ' through the ForeignKeyError and DupKey flags after ExecuteStmt.
            .ErrorMask = .ErrorMask Or ErrorMask.ForeignKey
            .ErrorMask = .ErrorMask Or ErrorMask.DuplicateKey
                        
            .SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
            .SetParameterGuid(1, rowClientMedicalConditions("ClientMedicalConditionGUID"))
            .SetParameter(2, rowClientMedicalConditions("MedicalConditionGUID"))
            
            .ExecuteStmt()
        
            ' A second row with the same ClientMedicalConditionGUID ends here with a duplicate-key
            ' exception, before the Updated event.
            If (.DupKey) Then
                Throw New ClientMedicalConditionsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            ' The integrity check decides which foreign-key exception to raise for the failed
            ' insert.
            If (.ForeignKeyError) Then
                CheckIntegrityErrorsClientmedicalconditions()
            End If
        End With
        
        ' The Updated event fires only after the statement succeeded and no duplicate-key
        ' exception was thrown.
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Insert))
                
    End Sub
    
#End Region

#Region "UpdateClientmedicalconditions"
    
    ''' <summary>
    ''' Rewrites the client and condition columns of an existing row, found by its
    ''' ClientMedicalConditionGUID. Only the foreign-key error is masked, because the key column
    ''' sits in the WHERE clause and is never changed.
    ''' </summary>
    Private Sub UpdateClientmedicalconditions()
 
        ' Check methods configuration
        CheckExtendedTableClientmedicalconditions()
        
        AfterConfirmClientmedicalconditions()
        
        Dim cmdTmpClientMedicalConditions As ReadWriteCommand
 
 
        cmdTmpClientMedicalConditions = connDefault.GetCommand("UPDATE [ClientMedicalConditions] SET [ClientGUID]=@ClientGUID, [MedicalConditionGUID]=@MedicalConditionGUID  WHERE [ClientMedicalConditionGUID] = @ClientMedicalConditionGUID", False)
        With cmdTmpClientMedicalConditions
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@MedicalConditionGUID", DbType.Guid))
                ' The key parameter is added last because it fills the WHERE clause, so it takes
                ' index 2 in the SetParameterGuid call below.
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
            End If
            .ErrorMask = .ErrorMask Or ErrorMask.ForeignKey

            .SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
            .SetParameter(1, rowClientMedicalConditions("MedicalConditionGUID"))
            .SetParameterGuid(2, rowClientMedicalConditions("ClientMedicalConditionGUID"))
            .ExecuteStmt()
        
            If (.ForeignKeyError) Then
                CheckIntegrityErrorsClientmedicalconditions()
            End If
        End With
 
        
        ' If the GUID matches no row, the UPDATE changes nothing and this event still fires.
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Update))
                
    End Sub
    
#End Region

#Region "DeleteClientmedicalconditions"
    
    ''' <summary>
    ''' Gx_mode is set to Delete before AfterConfirm so the Updating event reports a delete and not
    ''' the mode left by an earlier scan.
    ''' </summary>
    Private Sub DeleteClientmedicalconditions()
        Gx_mode = StatementType.Delete
        AfterConfirmClientmedicalconditions()
                
    Dim cmdTmpClientMedicalConditions As ReadWriteCommand

        ' Deletes by key alone. The other column values of the row play no part in which database
        ' row is removed.
        cmdTmpClientMedicalConditions = connDefault.GetCommand("DELETE FROM [ClientMedicalConditions]  WHERE [ClientMedicalConditionGUID] = @ClientMedicalConditionGUID", False)
        
        With cmdTmpClientMedicalConditions
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientMedicalConditionGUID", DbType.Guid))
            End If
            .ErrorMask = .ErrorMask Or ErrorMask.ForeignKey
            
            .SetParameterGuid(0, rowClientMedicalConditions("ClientMedicalConditionGUID"))
            .ExecuteStmt()
        End With
        
        ' Handlers of the Updated event still see the row before DataRow.Delete changes its state.
        OnClientMedicalConditionsUpdated(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, StatementType.Delete))
        
        ' In ADO.NET, Delete marks an unchanged or modified row as Deleted and drops a row that is
        ' still Added from its table.
        rowClientMedicalConditions.Delete()
        
        sMode22 = Gx_mode
        Gx_mode = StatementType.Delete
        Gx_mode = sMode22
                
    End Sub
    
#End Region

#Region "ScanRoutinesClientmedicalconditions"
    
    ''' <summary>
    ''' Opens a reader over all medical conditions of one client. The ClientGUID must already be in
    ''' rowClientMedicalConditions, because the filter takes it from there.
    ''' </summary>
    Private Sub ScanStartClientmedicalconditions()
        
        ' NOLOCK makes SQL Server read without shared locks, so rows from transactions not yet
        ' committed can appear. Ordering by the condition GUID gives a stable scan order.
        cmClientMedicalConditionsSelect2 = connDefault.GetCommand("SELECT [ClientGUID], [ClientMedicalConditionGUID], [MedicalConditionGUID] FROM [ClientMedicalConditions] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ORDER BY [ClientMedicalConditionGUID] ", False)
        With cmClientMedicalConditionsSelect2
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            
            .SetParameterGuid(0, rowClientMedicalConditions("ClientGUID"))
            
            ClientMedicalConditionsSelect2 = .FetchData
        End With
    
        ' The flag is cleared first, so it stays 0 when the reader returns no rows.
        RcdFound22 = 0
        
        ScanLoadClientmedicalconditions()
    End Sub
    
    ''' <summary>
    ''' Builds, but does not run, a query for the conditions of many clients, with the client set
    ''' chosen by sCondition on the Client table. sCondition is pasted verbatim into the SQL, so it
    ''' must be empty or a whole WHERE clause that names Client as TM1.
    ''' </summary>
    Private Sub SubLvlScanStartClientmedicalconditions(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""
        ' A negative maxRows means no paging: every matching client is joined.
        If maxRows >= 0 Then
            ' With startRow 0, TOP gives the first page. For example, maxRows 10 picks the first
            ' 10 client GUIDs in GUID order.
            If startRow = 0 Then
                m_WhereString = sCondition
                ' Create a SQL statement that retrieves topN records on the primary table
                m_SubSelTopString22 = "(SELECT TOP " + maxRows.ToString() + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                ' Paging works on clients, not on condition rows, so a client on the page brings
                ' all of its conditions.
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientMedicalConditionGUID], T1.[MedicalConditionGUID] FROM ([ClientMedicalConditions] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString22 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ClientMedicalConditionGUID]"
            Else
                m_WhereString = sCondition
                ' For later pages, ROW_NUMBER numbers the clients. For example, startRow 20 and
                ' maxRows 10 give BETWEEN 21 AND 30, so it takes clients 21 to 30.
                m_SubSelTopString22 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString() + ")"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientMedicalConditionGUID], T1.[MedicalConditionGUID] FROM ([ClientMedicalConditions] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString22 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ClientMedicalConditionGUID]"
            End If
        Else
            m_WhereString = sCondition
            m_SubSelTopString22 = "[Client]"
            ' Here the condition follows the join instead of sitting in a subquery, and it still
            ' works on the alias TM1.
            scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientMedicalConditionGUID], T1.[MedicalConditionGUID] FROM ([ClientMedicalConditions] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString22 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " ORDER BY T1.[ClientMedicalConditionGUID] "
        End If
        ' The command is only stored here. SubLvlFetch executes it.
        cmClientMedicalConditionsSelect2 = connDefault.GetCommand(scmdbuf, False)
    End Sub
    
    ''' <summary>
    ''' Starts a fresh typed row, executes the command built by SubLvlScanStart and loads the first
    ''' result into that row. SubLvlScanStart must run first, or an older command is executed.
    ''' </summary>
    Private Sub SubLvlFetchClientmedicalconditions()
        CreateNewRowClientmedicalconditions()
        
        ClientMedicalConditionsSelect2 = cmClientMedicalConditionsSelect2.FetchData
        
        RcdFound22 = 0
        ScanLoadClientmedicalconditions()
    End Sub
    
    ''' <summary>
    ''' Moves the reader on one record and copies it into the current row. Read's result becomes
    ''' HasMoreRows, and ScanLoad tests that value.
    ''' </summary>
    Private Sub ScanNextClientmedicalconditions()
        cmClientMedicalConditionsSelect2.HasMoreRows = ClientMedicalConditionsSelect2.Read()
        RcdFound22 = 0
        ScanLoadClientmedicalconditions()
    End Sub
    
    ''' <summary>
    ''' Advances like ScanNext but leaves the current row untouched, only setting RcdFound22 when
    ''' another record exists.
    ''' </summary>
    Private Sub SkipNextClientmedicalconditions()
        cmClientMedicalConditionsSelect2.HasMoreRows = ClientMedicalConditionsSelect2.Read()
        RcdFound22 = 0
        If (cmClientMedicalConditionsSelect2.HasMoreRows = True) Then
            RcdFound22 = 1
        End If
    End Sub
    
    ''' <summary>
    ''' Copies the reader's current record into rowClientMedicalConditions when one is there.
    ''' Gx_mode becomes Select whether or not a record was found.
    ''' </summary>
    Private Sub ScanLoadClientmedicalconditions()
        
        Gx_mode = System.Data.StatementType.Select
        
        ' This relies on HasMoreRows showing whether the reader sits on a record, both after
        ' FetchData and after ScanNext. When it is False, the row keeps its old values.
        If (cmClientMedicalConditionsSelect2.HasMoreRows = True) Then
            RcdFound22 = 1
            rowClientMedicalConditions("ClientGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect2, 0)
            rowClientMedicalConditions("ClientMedicalConditionGUID") = dsDefault.Db.GetGuidNE(ClientMedicalConditionsSelect2, 1)
            rowClientMedicalConditions("MedicalConditionGUID") = dsDefault.Db.GetGuid(ClientMedicalConditionsSelect2, 2)
        End IF
                
    End Sub
    
    ''' <summary>
    ''' Ends the scan. The reader opened by ScanStart or SubLvlFetch should be closed here before
    ''' another scan reuses the field.
    ''' </summary>
    Private Sub ScanEndClientmedicalconditions()
        ClientMedicalConditionsSelect2.Close()
    End Sub
    
#End Region


#Region "AfterConfirmClientmedicalconditions"
    
    ''' <summary>
    ''' Raises the Updating event with the current row and Gx_mode. Insert, update and delete all
    ''' call it before their statement runs.
    ''' </summary>
    Private Sub AfterConfirmClientmedicalconditions()
        
        OnClientMedicalConditionsUpdating(New ClientMedicalConditionsEventArgs(rowClientMedicalConditions, Gx_mode))
         
    End Sub
    
#End Region

 
#Region "AddRowClientmedicalconditions"
    
    ''' <summary>
    ''' Adds the current typed row to the ClientMedicalConditions table of ClientDetailsSet.
    ''' </summary>
    Private Sub AddRowClientmedicalconditions()
        
        ClientDetailsSet.ClientMedicalConditions.AddClientMedicalConditionsRow(rowClientMedicalConditions)
    End Sub

 ''' <summary>
 ''' Loading a supplements row means adding it to the data set, with no extra load actions.
 ''' </summary>
 Private Sub LoadRowClientsupplements()
        
    AddRowClientsupplements()
End Sub

#End Region

#Region "SaveRowClientsupplements"
    
    ''' <summary>
    ''' Prepares the current supplements row for saving. It derives Gx_mode from the row state and
    ''' stores the values the row had when it was loaded.
    ''' </summary>
    Private Sub ReadRowClientsupplements()
        
        Gx_mode = Utils.Mode.FromRowState(rowClientSupplements.RowState)
            
        'Save original values.
        If (rowClientSupplements.RowState <> System.Data.DataRowState.Added) Then
            ' Original values exist only for rows that are not Added. For example, a Modified row
            ' gives its database values here, not the edited ones.
            m__ClientGUIDOriginal = rowClientSupplements("ClientGUID", System.Data.DataRowVersion.Original)
            m__SupplementQtyOriginal = rowClientSupplements("SupplementQty", System.Data.DataRowVersion.Original)
            m__SupplementGUIDOriginal = rowClientSupplements("SupplementGUID", System.Data.DataRowVersion.Original)
    
        Else
            ' An Added row has no Original version in ADO.NET, so its current values serve as the
            ' originals.
            m__ClientGUIDOriginal = rowClientSupplements("ClientGUID")
            m__SupplementQtyOriginal = rowClientSupplements("SupplementQty")
            m__SupplementGUIDOriginal = rowClientSupplements("SupplementGUID")
    
        End If
            
        ' The current values of a Deleted row cannot be read, so the row reference is replaced by
        ' the DataSetUtil.CloneOriginalDataRow result, and later steps such as
        ' DeleteClientsupplements read the key from that.
        _Gxremove163 = (rowClientSupplements.RowState = System.Data.DataRowState.Deleted)
        If (_Gxremove163) Then
            rowClientSupplements = CType(DataSetUtil.CloneOriginalDataRow(rowClientSupplements), ClientDetailsDataSet.ClientSupplementsRow)
        End If
        
    End Sub
    
#End Region

#Region "CheckExtendedTableClientsupplements"
    
    ''' <summary>
    ''' Rejects Guid.Empty in each of the three GUID columns of the row, naming the column in the
    ''' message. SupplementQty is not checked.
    ''' </summary>
    Private Sub CheckExtendedTableClientsupplements()
        
        
        If (Guid.Empty.Equals(rowClientSupplements.ClientGUID)) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client GUID"))
        End If
         
        If (Guid.Empty.Equals(rowClientSupplements.ClientSupplementGUID)) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Client Supplement GUID"))
        End If
         
        If (Guid.Empty.Equals(rowClientSupplements.SupplementGUID)) Then
            Throw New EmptyNotAllowedException(String.Format(resourceManager.GetString("notnullempty"), "Supplement GUID"))
        End If
         
        
    End Sub
      
#End Region
    

#Region "CheckRelationshipsClientsupplements"
    
    ''' <summary>
    ''' Always ends in an exception. If no Supplements row has the row's SupplementGUID, it throws
    ''' the Supplements-specific exception; otherwise it throws the generic refinterror one.
    ''' </summary>
    Private Sub CheckIntegrityErrorsClientsupplements()
        Dim cmdTmpClientSupplements As ReadWriteCommand
        
        ' NOLOCK lets this existence check see supplement rows that are not yet committed.
        cmdTmpClientSupplements = connDefault.GetCommand("SELECT [SupplementGUID] FROM [Supplements] WITH (NOLOCK) WHERE [SupplementGUID] = @SupplementGUID ", False) 
            If cmdTmpClientSupplements.IDbCommand.Parameters.Count = 0 Then
                cmdTmpClientSupplements.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
            End If
            
            cmdTmpClientSupplements.SetParameterGuid(0, rowClientSupplements("SupplementGUID"))
        
        Dim customerReader2 as IDataReader = cmdTmpClientSupplements.FetchData()

            ' The reader is closed on both paths before throwing, so the connection is not left
            ' with an open reader.
            If (Not cmdTmpClientSupplements.HasMoreRows) Then
                    customerReader2.Close()
                    Throw New SupplementsForeignKeyNotFoundException(String.Format(cultureinfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Supplements")))
            End If
        customerReader2.Close()

        ' The supplement exists, so the failed key is reported without naming a table.
        Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
                
    End Sub
    
#End Region
    

#Region "InsertClientsupplements"
''' <summary>
''' Inserts the current supplements row, following the same check, event, execute and error steps as
''' the medical-condition insert.
''' </summary>
Private Sub InsertClientsupplements()
        
     ' Check methods configuration
        CheckExtendedTableClientsupplements()
        
            
        AfterConfirmClientsupplements()
        
    Dim cmdTmpClientSupplements As ReadWriteCommand

        cmdTmpClientSupplements = connDefault.GetCommand("INSERT INTO [ClientSupplements] ([ClientGUID], [ClientSupplementGUID], [SupplementQty], [SupplementGUID]) VALUES (@ClientGUID, @ClientSupplementGUID, @SupplementQty, @SupplementGUID)", False)
        
        With cmdTmpClientSupplements
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
                ' SupplementQty is sent as an ANSI string of size 400, so quantities are stored as
                ' text, not as numbers.
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementQty", DbType.AnsiString, 400))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
            End If
            ' Duplicate-key and foreign-key results are read back from the DupKey and
            ' ForeignKeyError flags below instead of being raised by ExecuteStmt.
            .ErrorMask = .ErrorMask Or ErrorMask.ForeignKey
            .ErrorMask = .ErrorMask Or ErrorMask.DuplicateKey
                        
            .SetParameterGuid(0, rowClientSupplements("ClientGUID"))
            .SetParameterGuid(1, rowClientSupplements("ClientSupplementGUID"))
            .SetParameter(2, rowClientSupplements("SupplementQty"))
            .SetParameterGuid(3, rowClientSupplements("SupplementGUID"))
            
            .ExecuteStmt()
        
            ' A repeated ClientSupplementGUID throws before the Updated event, so listeners never
            ' see the failed insert.
            If (.DupKey) Then
                Throw New ClientSupplementsDuplicateKeyException(resourceManager.GetString("noupdate"))
            End If
            If (.ForeignKeyError) Then
                CheckIntegrityErrorsClientsupplements()
            End If
        End With
        
        OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Insert))
                
    End Sub
    
#End Region

#Region "UpdateClientsupplements"
    
    ''' <summary>
    ''' Updates every non-key column of the supplements row matched by ClientSupplementGUID. As with
    ''' medical conditions, only foreign-key errors are masked.
    ''' </summary>
    Private Sub UpdateClientsupplements()
 
        ' Check methods configuration
        CheckExtendedTableClientsupplements()
        
        AfterConfirmClientsupplements()
        
        Dim cmdTmpClientSupplements As ReadWriteCommand
 
 
        ' The parameter order must match the SetParameter indexes 0 to 3, with the WHERE key last.
        cmdTmpClientSupplements = connDefault.GetCommand("UPDATE [ClientSupplements] SET [ClientGUID]=@ClientGUID, [SupplementQty]=@SupplementQty, [SupplementGUID]=@SupplementGUID  WHERE [ClientSupplementGUID] = @ClientSupplementGUID", False)
        With cmdTmpClientSupplements
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementQty", DbType.AnsiString, 400))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SupplementGUID", DbType.Guid))
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
            End If
            .ErrorMask = .ErrorMask Or ErrorMask.ForeignKey

            .SetParameterGuid(0, rowClientSupplements("ClientGUID"))
            .SetParameter(1, rowClientSupplements("SupplementQty"))
            .SetParameterGuid(2, rowClientSupplements("SupplementGUID"))
            .SetParameterGuid(3, rowClientSupplements("ClientSupplementGUID"))
            .ExecuteStmt()
        
            If (.ForeignKeyError) Then
                CheckIntegrityErrorsClientsupplements()
            End If
        End With
 
        
        OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Update))
                
    End Sub
    
#End Region
 
#Region "DeleteClientsupplements"
    
    ''' <summary>
    ''' Sets Gx_mode to Delete so that the Updating event reports the delete, then removes the
    ''' database row by key.
    ''' </summary>
    Private Sub DeleteClientsupplements()
        Gx_mode = StatementType.Delete
        AfterConfirmClientsupplements()
                
    Dim cmdTmpClientSupplements As ReadWriteCommand

        ' ReadRowClientsupplements may have replaced the row by a copy of its original values, so
        ' the key here is taken from that copy when the row was already Deleted.
        cmdTmpClientSupplements = connDefault.GetCommand("DELETE FROM [ClientSupplements]  WHERE [ClientSupplementGUID] = @ClientSupplementGUID", False)
        
        With cmdTmpClientSupplements
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientSupplementGUID", DbType.Guid))
            End If
            .ErrorMask = .ErrorMask Or ErrorMask.ForeignKey
            
            .SetParameterGuid(0, rowClientSupplements("ClientSupplementGUID"))
            .ExecuteStmt()
        End With
        
        ' Listeners get the row before DataRow.Delete changes its state.
        OnClientSupplementsUpdated(New ClientSupplementsEventArgs(rowClientSupplements, StatementType.Delete))
        
        ' Marks the data set row as deleted, or drops it if it was still Added.
        rowClientSupplements.Delete()
        
        sMode24 = Gx_mode
        Gx_mode = StatementType.Delete
        Gx_mode = sMode24
                
    End Sub
    
#End Region

#Region "ScanRoutinesClientsupplements"
    
    ''' <summary>
    ''' Opens a reader over one client's supplements. The ClientGUID in rowClientSupplements must be
    ''' set before the call.
    ''' </summary>
    Private Sub ScanStartClientsupplements()
        
        cmClientSupplementsSelect2 = connDefault.GetCommand("SELECT [ClientGUID], [ClientSupplementGUID], [SupplementQty], [SupplementGUID] FROM [ClientSupplements] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ORDER BY [ClientSupplementGUID] ", False)
        With cmClientSupplementsSelect2
            If .IDbCommand.Parameters.Count = 0 Then
                .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            
            .SetParameterGuid(0, rowClientSupplements("ClientGUID"))
            
            ClientSupplementsSelect2 = .FetchData
        End With
    
        ' Stays 0 when the client has no supplements, because ScanLoad sets it only on a found
        ' record.
        RcdFound24 = 0
        
        ScanLoadClientsupplements()
    End Sub
    
    ''' <summary>
    ''' Same paging scheme as for medical conditions. sCondition is pasted verbatim and must refer
    ''' to Client as TM1, and paging counts clients, not supplement rows.
    ''' </summary>
    Private Sub SubLvlScanStartClientsupplements(ByVal sCondition As String, ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereStringSub = ""
        If maxRows >= 0 Then
            If startRow = 0 Then
                m_WhereString = sCondition
                ' Create a SQL statement that retrieves topN records on the primary table
                m_SubSelTopString24 = "(SELECT TOP " + maxRows.ToString() + " TM1.[ClientGUID]  FROM [Client]  TM1 " + m_WhereString + " ORDER BY TM1.[ClientGUID] )"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientSupplementGUID], T1.[SupplementQty], T1.[SupplementGUID] FROM ([ClientSupplements] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString24 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ClientSupplementGUID]"
            Else
                m_WhereString = sCondition
                ' For example, startRow 5 and maxRows 5 select clients numbered 6 to 10 in
                ' ClientGUID order.
                m_SubSelTopString24 = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM   FROM [Client]  TM1  " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString() + ")"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientSupplementGUID], T1.[SupplementQty], T1.[SupplementGUID] FROM ([ClientSupplements] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString24 + "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID]) ORDER BY T1.[ClientSupplementGUID]"
            End If
        Else
            m_WhereString = sCondition
            m_SubSelTopString24 = "[Client]"
            ' A negative maxRows joins every client and applies the condition after the join.
            scmdbuf = "SELECT T1.[ClientGUID], T1.[ClientSupplementGUID], T1.[SupplementQty], T1.[SupplementGUID] FROM ([ClientSupplements] T1 WITH (NOLOCK) INNER JOIN  " + m_SubSelTopString24 + "  TM1 WITH (NOLOCK) ON TM1.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " ORDER BY T1.[ClientSupplementGUID] "
        End If
        cmClientSupplementsSelect2 = connDefault.GetCommand(scmdbuf, False)
    End Sub
    
    ''' <summary>
    ''' Executes the command from SubLvlScanStartClientsupplements into a newly created row. That
    ''' method has to run first.
    ''' </summary>
    Private Sub SubLvlFetchClientsupplements()
        CreateNewRowClientsupplements()
        
        ClientSupplementsSelect2 = cmClientSupplementsSelect2.FetchData
        
        RcdFound24 = 0
        ScanLoadClientsupplements()
    End Sub
    
    ''' <summary>
    ''' Advances the reader and loads the next supplement into the current row, or leaves the row
    ''' unchanged when the reader is exhausted.
    ''' </summary>
    Private Sub ScanNextClientsupplements()
        cmClientSupplementsSelect2.HasMoreRows = ClientSupplementsSelect2.Read()
        RcdFound24 = 0
        ScanLoadClientsupplements()
    End Sub
    
    ''' <summary>
    ''' Counts whether another record exists without overwriting rowClientSupplements.
    ''' </summary>
    Private Sub SkipNextClientsupplements()
        cmClientSupplementsSelect2.HasMoreRows = ClientSupplementsSelect2.Read()
        RcdFound24 = 0
        If (cmClientSupplementsSelect2.HasMoreRows = True) Then
            RcdFound24 = 1
        End If
    End Sub
    
    ''' <summary>
    ''' Copies the reader's columns in SELECT order into the row. Gx_mode is reset to Select on
    ''' every call.
    ''' </summary>
    Private Sub ScanLoadClientsupplements()
        
        Gx_mode = System.Data.StatementType.Select
        
        If (cmClientSupplementsSelect2.HasMoreRows = True) Then
            RcdFound24 = 1
            rowClientSupplements("ClientGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect2, 0)
            rowClientSupplements("ClientSupplementGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect2, 1)
            ' SupplementQty is read with GetString because the column holds text.
            rowClientSupplements("SupplementQty") = dsDefault.Db.GetString(ClientSupplementsSelect2, 2)
            rowClientSupplements("SupplementGUID") = dsDefault.Db.GetGuidNE(ClientSupplementsSelect2, 3)
        End IF
                
    End Sub
    
    ''' <summary>
    ''' Must follow every supplements scan so that the reader field is closed before it is
    ''' reassigned.
    ''' </summary>
    Private Sub ScanEndClientsupplements()
        ClientSupplementsSelect2.Close()
    End Sub
    
#End Region


#Region "AfterConfirmClientsupplements"
    
    ''' <summary>
    ''' Raises the Updating event before any supplements statement, with the mode set by ReadRow or
    ''' DeleteClientsupplements.
    ''' </summary>
    Private Sub AfterConfirmClientsupplements()
        
        OnClientSupplementsUpdating(New ClientSupplementsEventArgs(rowClientSupplements, Gx_mode))
         
    End Sub
    
#End Region

 
#Region "AddRowClientsupplements"
    
    ''' <summary>
    ''' Appends the current typed row to the ClientSupplements table of ClientDetailsSet.
    ''' </summary>
    Private Sub AddRowClientsupplements()
        
        ClientDetailsSet.ClientSupplements.AddClientSupplementsRow(rowClientSupplements)
    End Sub

 
    Private Sub LoadRowReferral()
        
        ' The Referral load actions run before the row is added, so their changes are part of the
        ' row that goes into the data set.
        OnLoadActionsReferral()
        AddRowReferral()
    End Sub

#End Region
 
End Class

End Namespace
