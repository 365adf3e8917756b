' Runs database checks for the GeneralLedger adapter against the row it holds in rowGeneralLedger.
' CheckIntegrityErrorsGeneralledger looks up the row's client, user, location and payment type
' keys in their parent tables. GetByPrimaryKey reloads the row by GLGUID and records in RcdFound39
' whether it was found. CheckOptimisticConcurrencyGeneralledger rereads the stored row under an
' update lock and compares it with the m__...Original values. All three build commands on
' connDefault, create parameters through dsDefault and read result columns by position, so each
' SELECT's column order must match the indexes used after it.
Namespace MPBF.SQL


    '''<summary>
    ''' class to manage 'GeneralLedger' table Database 
    '''</summary>
    Partial Public Class GeneralLedgerDataAdapter
        Implements Global.vellaLix.MPBF.IGeneralLedgerDataAdapter




        '''<summary>
        ''' Check foreign key errors of the table 
        '''</summary>
        Private Sub CheckIntegrityErrorsGeneralledger()
            Dim resultsCheckIntegrityErrors As IDataReader
            Dim cmdCheckIntegrityErrors As Deklarit.Data.ReadWriteCommand


            ' The client key has no null or zero test here, so a row must reference an existing
            ' Client for this check to pass; NOLOCK reads the parent table without taking shared
            ' locks.
            cmdCheckIntegrityErrors = Me.connDefault.GetCommand("SELECT [ClientGUID] FROM [Client] WITH (NOLOCK) WHERE [ClientGUID] = @ClientGUID ", False)

            ' The parameter is added only when the command has none, so a command that already
            ' carries @ClientGUID does not get a second copy and index 0 below stays valid.
            If (cmdCheckIntegrityErrors.IDbCommand.Parameters.Count = 0) Then
                cmdCheckIntegrityErrors.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            ' Index 0 is the only parameter, matching the single @ClientGUID placeholder in the
            ' query.
            cmdCheckIntegrityErrors.SetParameterGuid(0, Me.rowGeneralLedger("ClientGUID"))


            resultsCheckIntegrityErrors = cmdCheckIntegrityErrors.FetchData()
            ' HasMoreRows is false when no Client row has this GUID, meaning the reference is
            ' dangling.
            If Not (cmdCheckIntegrityErrors.HasMoreRows) Then
                ' The reader is closed before throwing so the exception does not leave an open
                ' reader on the shared connection.
                resultsCheckIntegrityErrors.Close()
                Throw New ClientForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
            End If
            resultsCheckIntegrityErrors.Close()

            ' GLEntryCreatedBy is optional: a null value skips the lookup entirely rather than
            ' failing it.
            If Not (rowGeneralLedger.IsGLEntryCreatedByNull) Then
                Dim resultsCheckIntegrityErrorsGLEntryCreatedBy As IDataReader
                Dim cmdCheckIntegrityErrorsGLEntryCreatedBy As Deklarit.Data.ReadWriteCommand

                cmdCheckIntegrityErrorsGLEntryCreatedBy = Me.connDefault.GetCommand("SELECT [UserID] AS GLEntryCreatedBy FROM [Users] WITH (NOLOCK) WHERE [UserID] = @GLEntryCreatedBy ", False)
                If (cmdCheckIntegrityErrorsGLEntryCreatedBy.IDbCommand.Parameters.Count = 0) Then
                    cmdCheckIntegrityErrorsGLEntryCreatedBy.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLEntryCreatedBy", DbType.Int32))
                End If
                ' The raw column value is passed through SetParameter, typed as Int32 by the
                ' parameter created above.
                cmdCheckIntegrityErrorsGLEntryCreatedBy.SetParameter(0, Me.rowGeneralLedger("GLEntryCreatedBy"))

                resultsCheckIntegrityErrorsGLEntryCreatedBy = cmdCheckIntegrityErrorsGLEntryCreatedBy.FetchData()
                If Not (cmdCheckIntegrityErrorsGLEntryCreatedBy.HasMoreRows) Then
                    ' A missing Users row is tolerated when the key is 0, so 0 acts as "no user".
                    ' For example, GLEntryCreatedBy = 0 with no user 0 passes, while 15 with no
                    ' user 15 throws.
                    If ((rowGeneralLedger.GLEntryCreatedBy <> 0)) Then
                        resultsCheckIntegrityErrorsGLEntryCreatedBy.Close()
                        Throw New UsersForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
                    End If
                End If
                ' Reached both when the user exists and when the key is 0, so the reader is closed
                ' on every path that does not throw.
                resultsCheckIntegrityErrorsGLEntryCreatedBy.Close()
            End If

            ' Same pattern as the creator check: skip on null, tolerate 0, otherwise require a
            ' matching Locations row.
            If Not (rowGeneralLedger.IsGLLocationIDNull) Then
                Dim resultsCheckIntegrityErrorsGLLocationID As IDataReader
                Dim cmdCheckIntegrityErrorsGLLocationID As Deklarit.Data.ReadWriteCommand

                cmdCheckIntegrityErrorsGLLocationID = Me.connDefault.GetCommand("SELECT [LocationID] AS GLLocationID FROM [Locations] WITH (NOLOCK) WHERE [LocationID] = @GLLocationID ", False)
                If (cmdCheckIntegrityErrorsGLLocationID.IDbCommand.Parameters.Count = 0) Then
                    cmdCheckIntegrityErrorsGLLocationID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLLocationID", DbType.Int32))
                End If
                cmdCheckIntegrityErrorsGLLocationID.SetParameter(0, Me.rowGeneralLedger("GLLocationID"))

                resultsCheckIntegrityErrorsGLLocationID = cmdCheckIntegrityErrorsGLLocationID.FetchData()
                If Not (cmdCheckIntegrityErrorsGLLocationID.HasMoreRows) Then
                    If ((rowGeneralLedger.GLLocationID <> 0)) Then
                        resultsCheckIntegrityErrorsGLLocationID.Close()
                        ' The message names the table through the "Location" resource key, while
                        ' the query reads the Locations table.
                        Throw New LocationsForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Location")))
                    End If
                End If
                resultsCheckIntegrityErrorsGLLocationID.Close()
            End If

            ' The practitioner key is also checked against Users, so it must be an existing UserID
            ' unless it is null or 0.
            If Not (rowGeneralLedger.IsGLPractitionerIDNull) Then
                Dim resultsCheckIntegrityErrorsGLPractitionerID As IDataReader
                Dim cmdCheckIntegrityErrorsGLPractitionerID As Deklarit.Data.ReadWriteCommand

                cmdCheckIntegrityErrorsGLPractitionerID = Me.connDefault.GetCommand("SELECT [UserID] AS GLPractitionerID FROM [Users] WITH (NOLOCK) WHERE [UserID] = @GLPractitionerID ", False)
                If (cmdCheckIntegrityErrorsGLPractitionerID.IDbCommand.Parameters.Count = 0) Then
                    cmdCheckIntegrityErrorsGLPractitionerID.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPractitionerID", DbType.Int32))
                End If
                cmdCheckIntegrityErrorsGLPractitionerID.SetParameter(0, Me.rowGeneralLedger("GLPractitionerID"))

                resultsCheckIntegrityErrorsGLPractitionerID = cmdCheckIntegrityErrorsGLPractitionerID.FetchData()
                If Not (cmdCheckIntegrityErrorsGLPractitionerID.HasMoreRows) Then
                    If ((rowGeneralLedger.GLPractitionerID <> 0)) Then
                        resultsCheckIntegrityErrorsGLPractitionerID.Close()
                        Throw New UsersForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Users")))
                    End If
                End If
                resultsCheckIntegrityErrorsGLPractitionerID.Close()
            End If

            ' Payment type keys are GUIDs, so Guid.Empty plays the role that 0 plays for the
            ' integer keys.
            If Not (rowGeneralLedger.IsGLPaymentTypeGUIDNull) Then
                Dim resultsCheckIntegrityErrorsGLPaymentTpe As IDataReader
                Dim cmdCheckIntegrityErrorsGLPaymentType As Deklarit.Data.ReadWriteCommand

                cmdCheckIntegrityErrorsGLPaymentType = Me.connDefault.GetCommand("SELECT [PaymentTypeGUID] AS GLPaymentTypeGUID FROM [PaymentTypes] WITH (NOLOCK) WHERE [PaymentTypeGUID] = @GLPaymentTypeGUID ", False)
                If (cmdCheckIntegrityErrorsGLPaymentType.IDbCommand.Parameters.Count = 0) Then
                    cmdCheckIntegrityErrorsGLPaymentType.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentTypeGUID", DbType.Guid))
                End If
                cmdCheckIntegrityErrorsGLPaymentType.SetParameter(0, Me.rowGeneralLedger("GLPaymentTypeGUID"))


                resultsCheckIntegrityErrorsGLPaymentTpe = cmdCheckIntegrityErrorsGLPaymentType.FetchData()
                If Not (cmdCheckIntegrityErrorsGLPaymentType.HasMoreRows) Then
                    ' A missing PaymentTypes row is an error only for a non-empty GUID; an
                    ' all-empty GUID passes without a match.
                    If Not (rowGeneralLedger.GLPaymentTypeGUID.Equals(Guid.Empty)) Then
                        resultsCheckIntegrityErrorsGLPaymentTpe.Close()
                        Throw New PaymentTypesForeignKeyNotFoundException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Payment Types")))
                    End If
                End If
                resultsCheckIntegrityErrorsGLPaymentTpe.Close()
            End If
            Throw New ForeignKeyNotFoundException(resourceManager.GetString("refinterror"))
        End Sub

        '''<summary>
        ''' Load data into a row based on its key
        '''</summary>
        Private Sub GetByPrimaryKey()
            Dim cmdGetByPrimaryKey As Deklarit.Data.ReadWriteCommand
            ' Column positions in this list are the indexes used in the reads below: GLGUID is 0
            ' and GLPaymentTypeGUID is 22. Inserting or reordering a column means shifting every
            ' later index.
            cmdGetByPrimaryKey = Me.connDefault.GetCommand("SELECT [GLGUID], [InvoicePrinted], [InvoiceStatus], [GLTransactionDateTime], [GLTransactionTypeID], [GLAmount], [GLTransactionNotes], [GLPaymentBanked], [GLPaymentBankedDate], [GLID], [ChequeNumber], [GLPaidByClientEntryTypeID], [GLFullPartialPayment], [GLAutoGeneratedPaymentGUID], [GLAutoGeneratePayment], [GLAutoGeneratePaymentAmount], [GLLinkToInvoice], [GLTransactionNotes_Private], [ClientGUID], [GLEntryCreatedBy] AS GLEntryCreatedBy, [GLPractitionerID] AS GLPractitionerID, [GLLocationID] AS GLLocationID, [GLPaymentTypeGUID] AS GLPaymentTypeGUID FROM [GeneralLedger] WITH (NOLOCK) WHERE [GLGUID] = @GLGUID ", False)
            If (cmdGetByPrimaryKey.IDbCommand.Parameters.Count = 0) Then
                cmdGetByPrimaryKey.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
            End If
            ' The lookup key comes from the row itself, so GLGUID must be set on rowGeneralLedger
            ' before this is called.
            cmdGetByPrimaryKey.SetParameterGuid(0, Me.rowGeneralLedger("GLGUID"))

            Dim results As IDataReader
            results = cmdGetByPrimaryKey.FetchData()

            ' A match overwrites every field of rowGeneralLedger with the stored values and sets
            ' RcdFound39 to 1 so callers can tell the row exists.
            If (cmdGetByPrimaryKey.HasMoreRows) Then
                RcdFound39 = 1
                ' Fields are read with either the NE or the plain getter variants of dsDefault.Db;
                ' keep the variant already used for a column when editing it.
                Me.rowGeneralLedger("GLGUID") = dsDefault.Db.GetGuidNE(results, 0)
                Me.rowGeneralLedger("InvoicePrinted") = dsDefault.Db.GetBoolean(results, 1)
                Me.rowGeneralLedger("InvoiceStatus") = dsDefault.Db.GetInt32(results, 2)
                Me.rowGeneralLedger("GLTransactionDateTime") = dsDefault.Db.GetDateTimeNE(results, 3)
                Me.rowGeneralLedger("GLTransactionTypeID") = dsDefault.Db.GetInt32NE(results, 4)
                Me.rowGeneralLedger("GLAmount") = dsDefault.Db.GetDecimal(results, 5)
                Me.rowGeneralLedger("GLTransactionNotes") = dsDefault.Db.GetStringNE(results, 6)
                Me.rowGeneralLedger("GLPaymentBanked") = dsDefault.Db.GetBooleanNE(results, 7)
                Me.rowGeneralLedger("GLPaymentBankedDate") = dsDefault.Db.GetDateTimeNE(results, 8)
                Me.rowGeneralLedger("GLID") = dsDefault.Db.GetInt32(results, 9)
                Me.rowGeneralLedger("ChequeNumber") = dsDefault.Db.GetString(results, 10)
                Me.rowGeneralLedger("GLPaidByClientEntryTypeID") = dsDefault.Db.GetInt32NE(results, 11)
                Me.rowGeneralLedger("GLFullPartialPayment") = dsDefault.Db.GetInt32NE(results, 12)
                Me.rowGeneralLedger("GLAutoGeneratedPaymentGUID") = dsDefault.Db.GetGuidNE(results, 13)
                Me.rowGeneralLedger("GLAutoGeneratePayment") = dsDefault.Db.GetBooleanNE(results, 14)
                Me.rowGeneralLedger("GLAutoGeneratePaymentAmount") = dsDefault.Db.GetDecimal(results, 15)
                Me.rowGeneralLedger("GLLinkToInvoice") = dsDefault.Db.GetGuidNE(results, 16)
                Me.rowGeneralLedger("GLTransactionNotes_Private") = dsDefault.Db.GetString(results, 17)
                Me.rowGeneralLedger("ClientGUID") = dsDefault.Db.GetGuidNE(results, 18)
                Me.rowGeneralLedger("GLEntryCreatedBy") = dsDefault.Db.GetInt32(results, 19)
                Me.rowGeneralLedger("GLPractitionerID") = dsDefault.Db.GetInt32(results, 20)
                Me.rowGeneralLedger("GLLocationID") = dsDefault.Db.GetInt32(results, 21)
                Me.rowGeneralLedger("GLPaymentTypeGUID") = dsDefault.Db.GetGuid(results, 22)
                ' Gx_mode is saved, set to Select for the LoadGeneralledger call and then
                ' restored. This lets loading run in select mode without changing the mode the
                ' caller is working in.
                sMode39 = Me.Gx_mode
                Me.Gx_mode = StatementType.Select
                Me.LoadGeneralledger()
                Me.Gx_mode = sMode39
            Else
                ' No match leaves rowGeneralLedger untouched and signals absence only through
                ' RcdFound39 = 0.
                RcdFound39 = 0
            End If
            ' The reader is closed on both branches, after all column reads are done.
            results.Close()

        End Sub


        '''<summary>
        ''' Check if data was previously loaded and is the same as the DB
        '''</summary>
        Private Sub CheckOptimisticConcurrencyGeneralledger()
            Dim cmdLock As Deklarit.Data.ReadWriteCommand
            Dim currentValues As IDataReader
            ' An insert has no stored row to compare against, so the check runs only for other
            ' modes.
            If (Me.Gx_mode <> StatementType.Insert) Then
                ' UPDLOCK, unlike the NOLOCK used elsewhere here, takes update locks on the row.
                ' Another writer cannot change it between this comparison and the caller's own
                ' write within the same transaction.
                cmdLock = Me.connDefault.GetCommand("SELECT [GLGUID], [InvoicePrinted], [InvoiceStatus], [GLTransactionDateTime], [GLTransactionTypeID], [GLAmount], [GLTransactionNotes], [GLPaymentBanked], [GLPaymentBankedDate], [GLID], [ChequeNumber], [GLPaidByClientEntryTypeID], [GLFullPartialPayment],  [GLAutoGeneratedPaymentGUID], [GLAutoGeneratePayment], [GLAutoGeneratePaymentAmount], [GLLinkToInvoice], [GLTransactionNotes_Private], [ClientGUID], [GLEntryCreatedBy] AS GLEntryCreatedBy, [GLPractitionerID] AS GLPractitionerID, [GLLocationID] AS GLLocationID, [GLPaymentTypeGUID] AS GLPaymentTypeGUID FROM [GeneralLedger] WITH (UPDLOCK) WHERE [GLGUID] = @GLGUID ", False)
                If (cmdLock.IDbCommand.Parameters.Count = 0) Then
                    cmdLock.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", DbType.Guid))
                End If
                cmdLock.SetParameterGuid(0, Me.rowGeneralLedger("GLGUID"))
                currentValues = cmdLock.FetchData()
                ' A locked row raises GeneralLedgerDataLockedException before any values are
                ' compared.
                If (cmdLock.Locked) Then
                    currentValues.Close()
                    Throw New GeneralLedgerDataLockedException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("lock"), resourceManagerTables.GetString("GeneralLedger")))
                End If

                ' _Condition carries a mismatch from one comparison block to the next. Once it is
                ' True, OrElse short-circuits and no further columns are read. This also stops
                ' reads from currentValues when no row came back.
                _Condition = False
                ' A missing row counts as a change, the same as a differing value. GLGUID (column
                ' 0) is not compared because it is the WHERE key. Example: GLAmount loaded as
                ' 100.00 and now stored as 120.00 makes the Decimal comparison fail, so _Condition
                ' becomes True.
                If (Not cmdLock.HasMoreRows) OrElse _
                   (Not m__InvoicePrintedOriginal.Equals(dsDefault.Db.GetBoolean(currentValues, 1))) OrElse _
                   (Not m__InvoiceStatusOriginal.Equals(dsDefault.Db.GetInt32(currentValues, 2))) OrElse _
                   (Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(Me.m__GLTransactionDateTimeOriginal, dsDefault.Db.GetDateTimeNE(currentValues, 3))) OrElse _
                   (Not m__GLTransactionTypeIDOriginal.Equals(dsDefault.Db.GetInt32NE(currentValues, 4))) OrElse _
                   (Not m__GLAmountOriginal.Equals(dsDefault.Db.GetDecimal(currentValues, 5))) Then
                    _Condition = True
                End If

                ' Dates and strings are compared through the DateTimeUtil and StringUtil helpers
                ' rather than Equals, with dates read by the NE getters and strings by either
                ' variant.
                If _Condition OrElse _
                   (Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__GLTransactionNotesOriginal, dsDefault.Db.GetStringNE(currentValues, 6))) OrElse _
                   (Not m__GLPaymentBankedOriginal.Equals(dsDefault.Db.GetBooleanNE(currentValues, 7))) OrElse _
                   (Not Deklarit.Utils.DateTimeUtil.ObjectDateTimeEquals(Me.m__GLPaymentBankedDateOriginal, dsDefault.Db.GetDateTimeNE(currentValues, 8))) OrElse _
                   (Not m__GLIDOriginal.Equals(dsDefault.Db.GetInt32(currentValues, 9))) OrElse _
                   (Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__ChequeNumberOriginal, dsDefault.Db.GetString(currentValues, 10))) Then
                    _Condition = True
                End If

                ' Each Original field must hold the value as loaded; a stale or unset original
                ' shows up here as a false change.
                If _Condition OrElse _
                   (Not m__GLPaidByClientEntryTypeIDOriginal.Equals(dsDefault.Db.GetInt32NE(currentValues, 11))) OrElse _
                   (Not m__GLFullPartialPaymentOriginal.Equals(dsDefault.Db.GetInt32NE(currentValues, 12))) OrElse _
                   (Not m__GLAutoGeneratedPaymentGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(currentValues, 13))) OrElse _
                   (Not m__GLAutoGeneratePaymentOriginal.Equals(dsDefault.Db.GetBooleanNE(currentValues, 14))) Then
                    _Condition = True
                End If

                If _Condition OrElse _
                   (Not m__GLAutoGeneratePaymentAmountOriginal.Equals(dsDefault.Db.GetDecimal(currentValues, 15))) OrElse _
                   (Not m__GLLinkToInvoiceOriginal.Equals(dsDefault.Db.GetGuidNE(currentValues, 16))) OrElse _
                   (Not Deklarit.Utils.StringUtil.ObjectStringEquals(Me.m__GLTransactionNotes_PrivateOriginal, dsDefault.Db.GetString(currentValues, 17))) OrElse _
                   (Not m__ClientGUIDOriginal.Equals(dsDefault.Db.GetGuidNE(currentValues, 18))) OrElse _
                   (Not m__GLEntryCreatedByOriginal.Equals(dsDefault.Db.GetInt32(currentValues, 19))) Then
                    _Condition = True
                End If

                ' The last block decides the outcome: any earlier mismatch or a difference in
                ' practitioner, location or payment type closes the reader and throws
                ' GeneralLedgerDataChangedException.
                If _Condition OrElse _
                   (Not m__GLPractitionerIDOriginal.Equals(dsDefault.Db.GetInt32(currentValues, 20))) OrElse _
                   (Not m__GLLocationIDOriginal.Equals(dsDefault.Db.GetInt32(currentValues, 21))) OrElse _
                   (Not m__GLPaymentTypeGUIDOriginal.Equals(dsDefault.Db.GetGuid(currentValues, 22))) Then
                    currentValues.Close()
                    Throw New GeneralLedgerDataChangedException(System.String.Format(System.Globalization.CultureInfo.InvariantCulture, resourceManager.GetString("waschg"), resourceManagerTables.GetString("GeneralLedger")))
                End If
                ' Reached only when every compared column matches.
                currentValues.Close()
            End If
        End Sub


    End Class

End Namespace
