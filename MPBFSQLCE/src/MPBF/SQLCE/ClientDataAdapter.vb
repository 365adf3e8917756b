' Loads Client records from a SQL Server Compact database into a typed ClientDataSet: one record
' by ClientGUID, all records, or the records matching one column value, with paged variants and
' SELECT COUNT(*) queries. Each fill method either delegates to another fill method or runs the
' same sequence. InitializeMembers builds a fresh DataStore, and a connection is taken for the
' current Transaction. The caller's dataset then replaces ClientSet, a detached rowClient carries
' the filter value, and a Load routine fills the table. AcceptChanges follows, and Cleanup runs in
' Finally. These steps share instance fields, so one call on an instance must finish before the
' next begins.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection.CallHandlers
Imports Deklarit.Data
Imports Deklarit.Enterprise.Diagnostics
Imports Deklarit.Utils
Imports System.Resources
Imports vellaLix.MPBF


Namespace MPBF.SQLCE
	Partial Public Class ClientDataAdapter
		Implements IDataAdapter,
			IClientDataAdapter
#Region " Private member variables "
		''' <summary>
		''' Target of the load routines. InitializeMembers sets it to a new ClientDataSet, and each
		''' fill method then replaces it with the caller's dataset, so loaded rows land in the
		''' caller's object.
		''' </summary>
		Private ClientSet As ClientDataSet
		''' <summary>
		''' Kept between calls and handed to every GetReadWriteConnection call. Set it before a fill
		''' or count that must run inside an existing transaction.
		''' </summary>
		Private daCurrentTransaction As IDbTransaction
		''' <summary>
		''' Created with NewClientRow and not added to the table by these methods. Only the filter
		''' column is set on it before the matching Load routine runs.
		''' </summary>
		Private rowClient As ClientDataSet.ClientRow
		''' <summary>
		''' Read only by the parameterless Fill. A non-Nothing Value in the first element is
		''' converted with ToString and New Guid, so it must hold a Guid or a string in Guid format,
		''' or New Guid throws.
		''' </summary>
		Private fillDataParameters() As SqlCeParameter

        ''' <summary>
        ''' Column list for the Client table under the alias TM1, with no SELECT or FROM, so it has
        ''' to be placed inside a full statement. It has ClientGUID plus 45 data columns. The last
        ''' four columns are aliased to their own names, so readers see the same column names either
        ''' way.
        ''' </summary>
        Private ReadOnly m_SelectString11 As String = _
            "TM1.[ClientGUID], " & _
            "TM1.[AppointmentQtyOnLoad], " & _
            "TM1.[MailingList], " & _
            "TM1.[Deceased], " & _
            "TM1.[PrivacyFormSigned], " & _
            "TM1.[FirstName], " & _
            "TM1.[LastName], " & _
            "TM1.[DateOfBirth], " & _
            "TM1.[Notes], " & _
            "TM1.[HealthFundMemberID], " & _
            "TM1.[MedicareNo], " & _
            "TM1.[MedicareExpiry], " & _
            "TM1.[SMS_Reminder], " & _
            "TM1.[Email_Reminder], " & _
            "TM1.[Phone_Reminder], " & _
           "TM1.[ClientLastUpdated], " & _
           "TM1.[ClientCreated], " & _
            "TM1.[ClientPractitionerID], " & _
            "TM1.[OccupationDetails], " & _
            "TM1.[Gender], " & _
           "TM1.[ThirdPartyBillableGUID], " & _
           "TM1.[ClientCustomText1], " & _
           "TM1.[ClientCustomText2], " & _
           "TM1.[ClientCustomCheck1], " & _
           "TM1.[ClientCustomCheck2], " & _
           "TM1.[ClientCustomCheck3], " & _
           "TM1.[ClientCustomCheck4], " & _
           "TM1.[ClientCustomCheck5], " & _
           "TM1.[ClientCustomDate1], " & _
           "TM1.[ClientCustomDate2], " & _
           "TM1.[MedicareReferenceNumber], " & _
          "TM1.[MedicareDetailsLastVerifiedDate], " & _
          "TM1.[FriendlyClientID], " & _
            "TM1.[PreferredName], " & _
           "TM1.[RedFlag], " & _
           "TM1.[RedFlagNote], " & _
          "TM1.[ClientEntryTypeID], " & _
          "TM1.[OccupationGUID], " & _
          "TM1.[HealthFundGUID], " & _
          "TM1.[EthnicityGUID], " & _
          "TM1.[BenefitTypeGUID], " & _
          "TM1.[MaritalStatusGUID], " & _
          "TM1.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, " & _
          "TM1.[ClientCreatedBy] AS ClientCreatedBy, " & _
          "TM1.[ClientTitleGUID] AS ClientTitleGUID, " & _
          "TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID"
#End Region

#Region " Events "
        ''' <summary>
        ''' Both events share the ClientUpdateEventHandler signature, so one handler method can be
        ''' attached to either.
        ''' </summary>
        Public Event ClientUpdated As ClientUpdateEventHandler
        Public Event ClientUpdating As ClientUpdateEventHandler
#End Region

#Region " Internal member variables "
        ''' <summary>
        ''' Read by FillByClientGUID after its Finally block has run. Zero there means no row was
        ''' found, and any other value means the record exists.
        ''' </summary>
        Private RcdFound11 As Int16
        Private IsModified As Int16
        ''' <summary>
        ''' Shared by every count routine and overwritten on each call. Use the returned value
        ''' rather than this field.
        ''' </summary>
        Private recordCount As Integer
        Private Gx_cnt As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        Private X38Appoint As System.DateTime
        Private _Gxremove As Boolean
        ''' <summary>
        ''' Rebuilt by each InitializeMembers call, so no DataStore outlives a single public call.
        ''' </summary>
        Private dsDefault As DataStore
        ''' <summary>
        ''' Used only to build the not-found message in Fill(Guid). The first manager supplies the
        ''' "inex" format string and the second supplies the "Client" table name.
        ''' </summary>
        Private resourceManager As ResourceManager
        Private resourceManagerTables As ResourceManager
        ''' <summary>
        ''' Assigned at the start of each fill or count from dsDefault, using daCurrentTransaction.
        ''' </summary>
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command and reader pairs, numbered in step. Each count routine uses its own pair, so the
        ''' routines do not overwrite each other's command.
        ''' </summary>
        Private cmClientSelect1 As ReadWriteCommand
        Private ClientSelect1 As IDataReader
        Private cmClientSelect2 As ReadWriteCommand
        Private ClientSelect2 As IDataReader
        Private cmClientSelect3 As ReadWriteCommand
        Private ClientSelect3 As IDataReader
        Private cmClientSelect4 As ReadWriteCommand
        Private ClientSelect4 As IDataReader
        Private cmClientSelect5 As ReadWriteCommand
        Private ClientSelect5 As IDataReader
        Private cmClientSelect6 As ReadWriteCommand
        Private ClientSelect6 As IDataReader
        Private cmClientSelect7 As ReadWriteCommand
        Private ClientSelect7 As IDataReader
        Private cmClientSelect8 As ReadWriteCommand
        Private ClientSelect8 As IDataReader
        Private cmClientSelect9 As ReadWriteCommand
        Private ClientSelect9 As IDataReader
        Private cmClientSelect10 As ReadWriteCommand
        Private ClientSelect10 As IDataReader
        Private cmClientSelect11 As ReadWriteCommand
        Private ClientSelect11 As IDataReader
        Private cmClientSelect12 As ReadWriteCommand
        Private ClientSelect12 As IDataReader
        Private cmClientSelect13 As ReadWriteCommand
        Private ClientSelect13 As IDataReader
        Private cmClientSelect14 As ReadWriteCommand
        Private ClientSelect14 As IDataReader
        Private cmClientSelect16 As ReadWriteCommand
        Private ClientSelect16 As IDataReader
        Private Gx_mode As StatementType
        Private sMode11 As StatementType
        ''' <summary>
        ''' One slot for each column of m_SelectString11 except the ClientGUID key, 45 in all. They
        ''' are typed Object so any column type, including DBNull, fits.
        ''' </summary>
        Private m__AppointmentQtyOnLoadOriginal As Object
        Private m__MailingListOriginal As Object
        Private m__DeceasedOriginal As Object
        Private m__PrivacyFormSignedOriginal As Object
        Private m__FirstNameOriginal As Object
        Private m__LastNameOriginal As Object
        Private m__DateOfBirthOriginal As Object
        Private m__NotesOriginal As Object
        Private m__HealthFundMemberIDOriginal As Object
        Private m__MedicareNoOriginal As Object
        Private m__MedicareExpiryOriginal As Object
        Private m__SMS_ReminderOriginal As Object
        Private m__Email_ReminderOriginal As Object
        Private m__Phone_ReminderOriginal As Object
        Private m__ClientLastUpdatedOriginal As Object
        Private m__ClientCreatedOriginal As Object
        Private m__ClientPractitionerIDOriginal As Object
        Private m__OccupationDetailsOriginal As Object
        Private m__GenderOriginal As Object
        Private m__ThirdPartyBillableGUIDOriginal As Object
        Private m__ClientCustomText1Original As Object
        Private m__ClientCustomText2Original As Object
        Private m__ClientCustomCheck1Original As Object
        Private m__ClientCustomCheck2Original As Object
        Private m__ClientCustomCheck3Original As Object
        Private m__ClientCustomCheck4Original As Object
        Private m__ClientCustomCheck5Original As Object
        Private m__ClientCustomDate1Original As Object
        Private m__ClientCustomDate2Original As Object
        Private m__MedicareReferenceNumberOriginal As Object
        Private m__MedicareDetailsLastVerifiedDateOriginal As Object
        Private m__FriendlyClientIDOriginal As Object
        Private m__PreferredNameOriginal As Object
        Private m__RedFlagOriginal As Object
        Private m__RedFlagNoteOriginal As Object
        Private m__ClientEntryTypeIDOriginal As Object
        Private m__OccupationGUIDOriginal As Object
        Private m__HealthFundGUIDOriginal As Object
        Private m__EthnicityGUIDOriginal As Object
        Private m__BenefitTypeGUIDOriginal As Object
        Private m__MaritalStatusGUIDOriginal As Object
        Private m__ClientLastUpdatedByOriginal As Object
        Private m__ClientCreatedByOriginal As Object
        Private m__ClientTitleGUIDOriginal As Object
        Private m__PreferredPaymentTypeGUIDOriginal As Object
#End Region


        ''' <summary>
        ''' Runs at the start of every public fill and count call, so each call gets a new
        ''' ClientDataSet and a new DataStore. Initialize runs after ClientSet exists and before the
        ''' DataStore is built. The store combines a SqlCeHandler, the configured connection string
        ''' and the transaction slot name.
        ''' </summary>
        Private Sub InitializeMembers()
            ClientSet = New ClientDataSet
            Initialize()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        End Sub

        ''' <summary>
        ''' The stored transaction is used by all later calls on this instance until it is replaced.
        ''' </summary>
        Public Property Transaction() As IDbTransaction Implements IClientDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

#Region " DataAdapter Properties "
        ''' <summary>
        ''' The getter always returns Passthrough and the setter discards its value, so callers
        ''' through IDataAdapter cannot change mapping behaviour.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
                ' ignore this value.
            End Set
        End Property

        ''' <summary>
        ''' The getter always returns Ignore, whatever a caller assigns.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
                ' ignore this value.
            End Set
        End Property

        ''' <summary>
        ''' A new, empty collection is returned on each get, so mappings added through it are lost
        ''' and never affect a fill.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New DataTableMappingCollection
            End Get
        End Property

#End Region

#Region " FillSchema "
        ''' <summary>
        ''' Neither the database nor schemaType is consulted. The dataset's existing tables are
        ''' returned in their current order. For example, a dataset with 2 tables gives Dim dt(1),
        ''' an array of length 2. A dataset with no tables gives dt(-1), a zero-length array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim dt(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dt, 0)
            Return dt
        End Function
#End Region

#Region " Fill, FillPage, and FillBy methods "

        ''' <summary>
        ''' This fill adapter method is strictly for use with the DataReaderHelper.FillTable and FillDataSet methods.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ClientDataSet, ByVal dataRecord As IDataRecord) As Integer
            ' The record's "ClientGUID" field must hold a Guid, and a DBNull there makes CType
            ' throw. The reload goes through Fill(dataSet, Guid), so a missing record raises an
            ' exception instead of returning quietly.
            Return Fill(dataSet, CType(dataRecord("ClientGUID"), Guid))
        End Function

        ''' <summary>
        ''' This fill adapter method is strictly for use with the DataReaderHelper.FillTable and FillDataSet methods.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ClientDataSet, ByVal dataRecord As DataRow) As Integer
            ' Same path as the IDataRecord overload, taking the key from a DataRow column.
            Return Fill(dataSet, CType(dataRecord("ClientGUID"), Guid))
        End Function

        ''' <summary>
        ''' Wraps FillByClientGUID and turns its False result into an exception. The return value is
        ''' always 0, never a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ClientDataSet, ByVal clientGUID As Guid) As Integer Implements IClientDataAdapter.Fill
            If Not FillByClientGUID(dataSet, clientGUID) Then
                ' The not-found message is formatted with InvariantCulture, so it does not vary
                ' with the thread's culture settings.
                Throw New ClientNotFoundException(String.Format(CultureInfo.InvariantCulture, resourceManager.GetString("inex"), resourceManagerTables.GetString("Client")))
            End If
            Return 0
        End Function

        ''' <summary>
        ''' This fill adapter command is intended to be invoked at the front-end and not to be used in the code except transient procedures.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As ClientDataSet) As Integer Implements IClientDataAdapter.Fill
            ' AndAlso stops before indexing when the array is Nothing, so a missing parameter
            ' array leads to a load of all clients.
            If Not fillDataParameters Is Nothing AndAlso Not fillDataParameters(0).Value Is Nothing Then
                ' Fill(Guid) runs its own InitializeMembers and Cleanup, so this branch needs no
                ' Try block. Its result is discarded, and 0 is returned below.
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                ' InitializeMembers sits inside the Try here, so Cleanup still runs if it throws.
                ' FillByClientGUID calls it before its Try.
                Try
                    InitializeMembers()

                    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                    ClientSet = dataSet
                    ' Passes 0 and -1, the same pair that the non-paged FillBy methods pass. The
                    ' paged variants pass the caller's startRow and maxRows instead.
                    LoadChildClient(0, -1)
                    ' AcceptChanges marks every loaded row as Unchanged, so a later update does
                    ' not treat these rows as new inserts.
                    dataSet.AcceptChanges()
                Finally
                    ' Runs whether the load succeeds or throws, so the connection and readers from
                    ' this call are always released.
                    Cleanup()
                End Try
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns whether the key was found instead of throwing. Fill(Guid) relies on this result
        ''' to raise its exception.
        ''' </summary>
        Public Overridable Function FillByClientGUID(ByVal dataSet As ClientDataSet, ByVal clientGUID As Guid) As Boolean Implements IClientDataAdapter.FillByClientGUID
            ' Called outside the Try block, so if it throws, Cleanup is not reached and no
            ' connection has been opened yet.
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                ' Only the key is set on this detached row. LoadByClientGUID reads it from
                ' rowClient as the value to search for.
                rowClient = ClientSet.Client.NewClientRow()
                rowClient.ClientGUID = clientGUID

                LoadByClientGUID(0, -1)
                ' Rows already loaded are accepted even when the key was not found, because this
                ' step runs before RcdFound11 is checked.
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            ' RcdFound11 is read after Cleanup has run, so Cleanup must leave it untouched for
            ' this result to be right. Zero gives False, and any other value gives True.
            If RcdFound11 = 0 Then Return False
            Return True
        End Function
#Region " By MaritalStatusGUID "

        ''' <summary>
        ''' Returns 0 whatever number of rows is loaded. Use GetRecordCountByMaritalStatusGUID or
        ''' the table's row count to learn how many matched.
        ''' </summary>
        Public Overridable Function FillByMaritalStatusGUID(ByVal dataSet As ClientDataSet, ByVal maritalStatusGUID As Guid) As Integer Implements IClientDataAdapter.FillByMaritalStatusGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.MaritalStatusGUID = maritalStatusGUID

                LoadByMaritalStatusGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Same as FillByMaritalStatusGUID except that startRow and maxRows are passed unchanged to
        ''' LoadByMaritalStatusGUID.
        ''' </summary>
        Public Overridable Function FillPageByMaritalStatusGUID(ByVal dataSet As ClientDataSet, ByVal maritalStatusGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByMaritalStatusGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.MaritalStatusGUID = maritalStatusGUID

                LoadByMaritalStatusGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' InitializeMembers runs inside the Try, so Cleanup runs even when initialization or the
        ''' query fails. Any exception still reaches the caller.
        ''' </summary>
        Public Overridable Function GetRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByMaritalStatusGUID
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByMaritalStatusGUID(maritalStatusGUID)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Takes its own connection because the caller has only run InitializeMembers. The query
        ''' has one positional ? placeholder, so parameter order matters, not the parameter name.
        ''' </summary>
        Private Function GetInternalRecordCountByMaritalStatusGUID(ByVal maritalStatusGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect1 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [MaritalStatusGUID] = ? ", False)

            ' The parameter is added only when the command has none, so a command that already
            ' carries it is not given a second one that would shift slot 0.
            If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("MaritalStatusGUID", SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect1.SetParameterGuid(0, maritalStatusGUID)

            ClientSelect1 = cmClientSelect1.FetchData()

            ' COUNT(*) yields a single value, and a DBNull there is mapped to 0 instead of letting
            ' GetInt32 throw.
            If ClientSelect1.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect1.GetInt32(0)
            End If

            ' The reader is closed here, before the caller's Cleanup runs, and only the integer
            ' leaves this method.
            ClientSelect1.Close()

            Return recordCount
        End Function

#End Region

#Region " By BenefitTypeGUID "

        ''' <summary>
        ''' Same flow as FillByMaritalStatusGUID, filtering on BenefitTypeGUID and returning 0
        ''' whatever number of rows is loaded.
        ''' </summary>
        Public Overridable Function FillByBenefitTypeGUID(ByVal dataSet As ClientDataSet, ByVal benefitTypeGUID As Guid) As Integer Implements IClientDataAdapter.FillByBenefitTypeGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.BenefitTypeGUID = benefitTypeGUID

                LoadByBenefitTypeGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByBenefitTypeGUID. startRow and maxRows go unchanged to
        ''' LoadByBenefitTypeGUID.
        ''' </summary>
        Public Overridable Function FillPageByBenefitTypeGUID(ByVal dataSet As ClientDataSet, ByVal benefitTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByBenefitTypeGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.BenefitTypeGUID = benefitTypeGUID

                LoadByBenefitTypeGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Wraps the internal count between InitializeMembers and Cleanup, like the other
        ''' GetRecordCount methods.
        ''' </summary>
        Public Overridable Function GetRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByBenefitTypeGUID
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByBenefitTypeGUID(benefitTypeGUID)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Equality count on BenefitTypeGUID, using command pair 2 and returning 0 when the count
        ''' column is DBNull.
        ''' </summary>
        Private Function GetInternalRecordCountByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [BenefitTypeGUID] = ? ", False)

            If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("BenefitTypeGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Binds the Guid through the general SetParameter overload. The parameter added above
            ' is typed UniqueIdentifier.
            cmClientSelect2.SetParameter(0, benefitTypeGUID)

            ClientSelect2 = cmClientSelect2.FetchData()

            If ClientSelect2.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect2.GetInt32(0)
            End If

            ClientSelect2.Close()

            Return recordCount
        End Function

#End Region

#Region " By ThirdPartyBillableGUID "

        ''' <summary>
        ''' Same flow as the other foreign-key fills, filtering on ThirdPartyBillableGUID and
        ''' returning 0 whatever number of rows is loaded.
        ''' </summary>
        Public Overridable Function FillByThirdPartyBillableGUID(ByVal dataSet As ClientDataSet, ByVal thirdPartyBillableGUID As Guid) As Integer Implements IClientDataAdapter.FillByThirdPartyBillableGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID

                LoadByThirdPartyBillableGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByThirdPartyBillableGUID, passing startRow and maxRows to
        ''' LoadByThirdPartyBillableGUID.
        ''' </summary>
        Public Overridable Function FillPageByThirdPartyBillableGUID(ByVal dataSet As ClientDataSet, ByVal thirdPartyBillableGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByThirdPartyBillableGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.ThirdPartyBillableGUID = thirdPartyBillableGUID

                LoadByThirdPartyBillableGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Wraps the internal count between InitializeMembers and Cleanup. Cleanup runs even if the
        ''' query throws.
        ''' </summary>
        Public Overridable Function GetRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByThirdPartyBillableGUID
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByThirdPartyBillableGUID(thirdPartyBillableGUID)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Equality count on ThirdPartyBillableGUID, using command pair 3 with one UniqueIdentifier
        ''' parameter in slot 0.
        ''' </summary>
        Private Function GetInternalRecordCountByThirdPartyBillableGUID(ByVal thirdPartyBillableGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect3 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [ThirdPartyBillableGUID] = ? ", False)

            If cmClientSelect3.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect3.SetParameter(0, thirdPartyBillableGUID)

            ClientSelect3 = cmClientSelect3.FetchData()

            If ClientSelect3.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect3.GetInt32(0)
            End If

            ClientSelect3.Close()

            Return recordCount
        End Function

#End Region

#Region " By FirstName "

        ''' <summary>
        ''' The first name is stored on the detached rowClient as given. LoadByFirstName takes its
        ''' filter value from there.
        ''' </summary>
        Public Overridable Function FillByFirstName(ByVal dataSet As ClientDataSet, ByVal firstName As String) As Integer Implements IClientDataAdapter.FillByFirstName
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.FirstName = firstName

                LoadByFirstName(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByFirstName. startRow and maxRows are passed through unchanged.
        ''' </summary>
        Public Overridable Function FillPageByFirstName(ByVal dataSet As ClientDataSet, ByVal firstName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByFirstName
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.FirstName = firstName

                LoadByFirstName(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts clients whose FirstName equals the argument, with the same InitializeMembers and
        ''' Cleanup framing as the other counts.
        ''' </summary>
        Public Overridable Function GetRecordCountByFirstName(ByVal firstName As String) As Integer Implements IClientDataAdapter.GetRecordCountByFirstName
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByFirstName(firstName)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' The WHERE clause uses =, not LIKE, so the count is an exact match. For example, "Ann"
        ''' matches "Ann" but not "Anne".
        ''' </summary>
        Private Function GetInternalRecordCountByFirstName(ByVal firstName As String) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect4 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [FirstName] = ? ", False)

            If cmClientSelect4.IDbCommand.Parameters.Count = 0 Then
                ' Declared as NVarChar with size 50, which sets the parameter's length.
                cmClientSelect4.IDbCommand.Parameters.Add(New SqlCeParameter("FirstName", SqlDbType.NVarChar, 50))
            End If
            ' The argument passes through StringUtil.ObjectStringRightTrim before it is bound,
            ' while FillByFirstName stores it on rowClient unchanged.
            cmClientSelect4.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(firstName))

            ClientSelect4 = cmClientSelect4.FetchData()

            If ClientSelect4.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect4.GetInt32(0)
            End If

            ClientSelect4.Close()

            Return recordCount
        End Function

#End Region

#Region " By LastName "

        ''' <summary>
        ''' Same flow as FillByFirstName, filtering on LastName and returning 0 whatever number of
        ''' rows is loaded.
        ''' </summary>
        Public Overridable Function FillByLastName(ByVal dataSet As ClientDataSet, ByVal lastName As String) As Integer Implements IClientDataAdapter.FillByLastName
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.LastName = lastName

                LoadByLastName(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByLastName, passing startRow and maxRows to LoadByLastName.
        ''' </summary>
        Public Overridable Function FillPageByLastName(ByVal dataSet As ClientDataSet, ByVal lastName As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByLastName
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.LastName = lastName

                LoadByLastName(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Counts clients whose LastName equals the argument. Cleanup runs in Finally.
        ''' </summary>
        Public Overridable Function GetRecordCountByLastName(ByVal lastName As String) As Integer Implements IClientDataAdapter.GetRecordCountByLastName
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByLastName(lastName)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Exact-match count on LastName, using command pair 5. For example, "Smith" does not match
        ''' "Smithson".
        ''' </summary>
        Private Function GetInternalRecordCountByLastName(ByVal lastName As String) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect5 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [LastName] = ? ", False)

            If cmClientSelect5.IDbCommand.Parameters.Count = 0 Then
                ' Declared as NVarChar with size 50, matching the FirstName count parameter.
                cmClientSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("LastName", SqlDbType.NVarChar, 50))
            End If
            cmClientSelect5.SetParameter(0, Deklarit.Utils.StringUtil.ObjectStringRightTrim(lastName))

            ClientSelect5 = cmClientSelect5.FetchData()

            If ClientSelect5.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect5.GetInt32(0)
            End If

            ClientSelect5.Close()

            Return recordCount
        End Function

#End Region

#Region " By EthnicityGUID "

        ''' <summary>
        ''' Same flow as the other foreign-key fills, filtering on EthnicityGUID and returning 0
        ''' whatever number of rows is loaded.
        ''' </summary>
        Public Overridable Function FillByEthnicityGUID(ByVal dataSet As ClientDataSet, ByVal ethnicityGUID As Guid) As Integer Implements IClientDataAdapter.FillByEthnicityGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.EthnicityGUID = ethnicityGUID

                LoadByEthnicityGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByEthnicityGUID, passing startRow and maxRows to LoadByEthnicityGUID.
        ''' </summary>
        Public Overridable Function FillPageByEthnicityGUID(ByVal dataSet As ClientDataSet, ByVal ethnicityGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByEthnicityGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.EthnicityGUID = ethnicityGUID

                LoadByEthnicityGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Wraps the internal count between InitializeMembers and Cleanup.
        ''' </summary>
        Public Overridable Function GetRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByEthnicityGUID
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByEthnicityGUID(ethnicityGUID)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Equality count on EthnicityGUID, using command pair 6 and returning 0 when the count
        ''' column is DBNull.
        ''' </summary>
        Private Function GetInternalRecordCountByEthnicityGUID(ByVal ethnicityGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect6 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [EthnicityGUID] = ? ", False)

            If cmClientSelect6.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("EthnicityGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Binds the Guid through SetParameterGuid into slot 0, the only parameter in the
            ' query.
            cmClientSelect6.SetParameterGuid(0, ethnicityGUID)

            ClientSelect6 = cmClientSelect6.FetchData()

            If ClientSelect6.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect6.GetInt32(0)
            End If

            ClientSelect6.Close()

            Return recordCount
        End Function

#End Region

#Region " By HealthFundGUID "

        ''' <summary>
        ''' Same flow as the other foreign-key fills, filtering on HealthFundGUID and returning 0
        ''' whatever number of rows is loaded.
        ''' </summary>
        Public Overridable Function FillByHealthFundGUID(ByVal dataSet As ClientDataSet, ByVal healthFundGUID As Guid) As Integer Implements IClientDataAdapter.FillByHealthFundGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.HealthFundGUID = healthFundGUID

                LoadByHealthFundGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByHealthFundGUID, passing startRow and maxRows to
        ''' LoadByHealthFundGUID.
        ''' </summary>
        Public Overridable Function FillPageByHealthFundGUID(ByVal dataSet As ClientDataSet, ByVal healthFundGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByHealthFundGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.HealthFundGUID = healthFundGUID

                LoadByHealthFundGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Wraps the internal count between InitializeMembers and Cleanup. An exception from the
        ''' query still reaches the caller.
        ''' </summary>
        Public Overridable Function GetRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByHealthFundGUID
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByHealthFundGUID(healthFundGUID)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Equality count on HealthFundGUID, using command pair 7 with one UniqueIdentifier
        ''' parameter.
        ''' </summary>
        Private Function GetInternalRecordCountByHealthFundGUID(ByVal healthFundGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            cmClientSelect7 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Client] WHERE [HealthFundGUID] = ? ", False)

            If cmClientSelect7.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect7.IDbCommand.Parameters.Add(New SqlCeParameter("HealthFundGUID", SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect7.SetParameterGuid(0, healthFundGUID)

            ClientSelect7 = cmClientSelect7.FetchData()

            If ClientSelect7.IsDBNull(0) Then
                recordCount = 0
            Else
                recordCount = ClientSelect7.GetInt32(0)
            End If

            ClientSelect7.Close()

            Return recordCount
        End Function

#End Region

#Region " By PreferredPaymentTypeGUID "

        ''' <summary>
        ''' Same flow as the other foreign-key fills, filtering on PreferredPaymentTypeGUID and
        ''' returning 0 whatever number of rows is loaded.
        ''' </summary>
        Public Overridable Function FillByPreferredPaymentTypeGUID(ByVal dataSet As ClientDataSet, ByVal preferredPaymentTypeGUID As Guid) As Integer Implements IClientDataAdapter.FillByPreferredPaymentTypeGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID

                LoadByPreferredPaymentTypeGUID(0, -1)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Paged form of FillByPreferredPaymentTypeGUID, passing startRow and maxRows to
        ''' LoadByPreferredPaymentTypeGUID.
        ''' </summary>
        Public Overridable Function FillPageByPreferredPaymentTypeGUID(ByVal dataSet As ClientDataSet, ByVal preferredPaymentTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IClientDataAdapter.FillPageByPreferredPaymentTypeGUID
            InitializeMembers()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ClientSet = dataSet

                rowClient = ClientSet.Client.NewClientRow()
                rowClient.PreferredPaymentTypeGUID = preferredPaymentTypeGUID

                LoadByPreferredPaymentTypeGUID(startRow, maxRows)
                dataSet.AcceptChanges()
            Finally
                Cleanup()
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Framed like the other count methods. InitializeMembers runs inside the Try, so Cleanup
        ''' always runs, and the internal count's result is returned unchanged.
        ''' </summary>
        Public Overridable Function GetRecordCountByPreferredPaymentTypeGUID(ByVal preferredPaymentTypeGUID As Guid) As Integer Implements IClientDataAdapter.GetRecordCountByPreferredPaymentTypeGUID
            Dim retVal As Integer
            Try
                InitializeMembers()
                retVal = GetInternalRecordCountByPreferredPaymentTypeGUID(preferredPaymentTypeGUID)
            Finally
                Cleanup()
            End Try
            Return retVal
        End Function

#End Region

#End Region
    End Class
End Namespace
