' Loads report data into a dpClientReportsDataSet: Client rows come from [Client] rows with
' ClientEntryTypeID 1 and Deceased 0, joined to [Ethnicity], and the whole ReferralReason,
' Supplements, MedicalConditions and Medications tables are copied as lookup lists. Fill and
' FillPage first reset per-call state through Initialize. They then open a connection on the
' DataStore built in the constructor, rebuild the ORDER BY text from Order and hand off to
' executePrivate, which builds each SQL string, reads rows into field buffers and adds them to the
' data set. The data query and GetRecordCount share the Filter text set by the caller, so the
' count uses the same WHERE clause. The adapter only reads: Update throws.
Imports System
Imports System.Data
Imports System.Collections
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Configuration
Imports System.Runtime.Remoting.Messaging
Imports System.Threading

Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

''' <summary>
''' Implements the generic IDataAdapter members alongside the typed interface; only the Fill and
''' FillPage paths read data, while the schema and mapping members return fixed values.
''' </summary>
Public Class dpClientReportsDataAdapter
  Implements System.Data.IDataAdapter
  Implements IdpClientReportsDataAdapter

  ' Data set used
  Private dpClientReportsSet As dpClientReportsDataSet

  ' Transaction used if set from outside
  Private daCurrentTransaction As System.Data.IDbTransaction

  ' The filter condition, as set from outside
  Private filterCondition As String

  ' The filter string, with extra parentheses around it
  Private filterString As String

  ' The filter string, converted to condition
  Private filterStringCond As String

  ' The order, as a string
  Private orderString As String

  ' The reverse order, as a string
  Private reverseOrderString As String

  ' The current order array
  Private orderArray As System.Collections.ArrayList

  ''' <summary>
  ''' Built by GetFillParameters on its first call and returned on every later call; it stays an
  ''' empty array.
  ''' </summary>
  Private fillDataParameters() As System.Data.Common.DbParameter

  ' The current row
  Private rowClient As dpClientReportsDataSet.ClientRow
  ''' <summary>
  ''' Each loop in executePrivate assigns a fresh row to one of these fields on every pass and adds
  ''' it to its table straight away.
  ''' </summary>
  Private rowReferralReason As dpClientReportsDataSet.ReferralReasonRow
  Private rowSupplements As dpClientReportsDataSet.SupplementsRow
  Private rowMedicalConditions As dpClientReportsDataSet.MedicalConditionsRow
  Private rowMedications As dpClientReportsDataSet.MedicationsRow

  ' Private temporary variables, used for implementation of "GetRecordCount", "Transaction", ...
  Private m_RecordCount As Integer

  ' The following private variables are used for "assert" purposes ...
  Private m_ClientEntryTypeID As Integer
  ''' <summary>
  ''' Computed per client from DateOfBirth; it stays 0, which is Nothing for an Integer, when the
  ''' date of birth is null.
  ''' </summary>
  Private m_ClientAge As Integer

  ' Private variables used for incorporating extra attributes
  ' (To be thrown away after loop)
  Private scmdbuf As String
  ''' <summary>
  ''' Holds the client WHERE clause built in executePrivate; the paged client subqueries for the
  ''' lookup blocks reuse it, so they filter the same clients.
  ''' </summary>
  Private m_WhereString As String
  Private sWhereSep As String

  ' Private variables used for incorporating extra attributes
  Private m_SubSelTopString123 As String
  ''' <summary>
  ''' Each m_WhereStringN belongs to the lookup query of one block in executePrivate and is reset to
  ''' empty just before that query is built, so those queries carry no WHERE clause.
  ''' </summary>
  Private m_WhereString6 As String

  ' Private variables used for incorporating extra attributes
  Private m_SubSelTopString124 As String
  Private m_WhereString5 As String

  ' Private variables used for incorporating extra attributes
  Private m_SubSelTopString122 As String
  Private m_WhereString4 As String

  ' Private variables used for incorporating extra attributes
  Private m_SubSelTopString110 As String
  Private m_WhereString3 As String

  Private m_DateOfBirth As DateTime
  ' The following row level variables are used to "transfer" data from
  ' database to row ...
  Private m__ClientGUIDIsNull As Boolean
  ''' <summary>
  ''' Each flag is filled by the matching dsDefault.Db getter and decides whether the row column
  ''' gets DBNull or the buffered value.
  ''' </summary>
  Private m__FirstNameIsNull As Boolean
  Private m__LastNameIsNull As Boolean
  Private m__GenderIsNull As Boolean
  Private m__EthnicityIsNull As Boolean
  Private m__FriendlyClientIDIsNull As Boolean
  Private m__PreferredNameIsNull As Boolean
  Private m__EthnicityGUIDIsNull As Boolean
  Private m__DeceasedIsNull As Boolean
  Private m_Deceased As Boolean
  Private m__ClientEntryTypeIDIsNull As Boolean
  Private m__DateOfBirthIsNull As Boolean
  Private whereFixed As Boolean
  Private m__ReferralReasonIsNull As Boolean
  Private m__SupplementDescriptionIsNull As Boolean
  Private m__MedicalConditionDescriptionIsNull As Boolean
  Private m__MedicationIsNull As Boolean

  Private m_FirstName As String

  Private m_LastName As String

  Private m_Gender As String

  Private m_Ethnicity As String

  Private m_FriendlyClientID As String

  Private m_PreferredName As String

  Private m_ReferralReason As String

  Private m_SupplementDescription As String

  Private m_MedicalConditionDescription As String

  Private m_Medication As String

  Private m_ClientGUID As Guid
  Private m_EthnicityGUID As Guid

  ' Declare the datastore used
  Private dsDefault As Deklarit.Data.DataStore

  ' Resources used
  Private resourceManager As System.Resources.ResourceManager,
          resourceManagerTables As System.Resources.ResourceManager


  ' Declare Objects Used ...
  Private connDefault As Deklarit.Data.ReadWriteConnection

  ''' <summary>
  ''' The command and reader here run COUNT(*) in GetInternalRecordCount; cmClientSelect2 and
  ''' ClientSelect2 run the client data query.
  ''' </summary>
  Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand

  Private ClientSelect1 As System.Data.IDataReader

  Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand

  Private ClientSelect2 As System.Data.IDataReader

  Private cmReferralReasonSelect1 As Deklarit.Data.ReadWriteCommand

  Private ReferralReasonSelect1 As System.Data.IDataReader

  Private cmSupplementsSelect1 As Deklarit.Data.ReadWriteCommand

  Private SupplementsSelect1 As System.Data.IDataReader

  Private cmMedicalConditionsSelect1 As Deklarit.Data.ReadWriteCommand

  Private MedicalConditionsSelect1 As System.Data.IDataReader

  Private cmMedicationsSelect1 As Deklarit.Data.ReadWriteCommand

  Private MedicationsSelect1 As System.Data.IDataReader

  ''' <summary>
  ''' The DataStore is created once per adapter here, while Initialize runs on every fill; it gets
  ''' the same thread slot name that Initialize reads the ambient transaction from.
  ''' </summary>
  Public Sub New()

    ' Instantiate datastore

    dsDefault = New Deklarit.Data.DataStore(
                    New Deklarit.Data.SqlServer2005Handler(),
                    "System.Data.SqlClient",
                    Configuration.ConnectionString,
                    DeklaritTransaction.TransactionSlotName
                   )

    ' Order object string for clauses
    Init_order_Client()
    ' Computed so a value exists before any fill; Fill and FillPage recompute both strings from
    ' Order on each call.
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)

  End Sub

#Region " 'lib/data.mdb_DataAdapter.vb' "

  ''' <summary>
  ''' When this is Nothing at fill time, Initialize fills it from the thread data slot; the value is
  ''' passed to each GetReadWriteConnection call.
  ''' </summary>
  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Return daCurrentTransaction
    End Get
    Set(ByVal Value As System.Data.IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  ''' <summary>
  ''' Replacing the list or changing its items takes effect on the next Fill or FillPage, which
  ''' rebuild the ORDER BY text; Nothing makes GetOrderString throw at ListOrder.Count.
  ''' </summary>
  Public Property Order() As System.Collections.ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As System.Collections.ArrayList)
      orderArray = Value
    End Set
  End Property

  ''' <summary>
  ''' Builds the ORDER BY text, or "" for an empty list. Items whose OrderAttributeAscending equals
  ''' AscendingOrder get no suffix and the rest get DESC, so False flips every direction. Example:
  ''' ClientEntryTypeID ascending then LastName descending, with True, gives " ORDER BY
  ''' TM1.[ClientEntryTypeID],  TM1.[LastName] DESC".
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim o As OrderAttribute
    Dim orderString As String = ""
    Dim sp As String = ""

    ' The first item is prefixed with ORDER BY and each later one with a comma, because sp changes
    ' after the first pass.
    If ListOrder.Count > 0 Then
      sp = " ORDER BY "
    End If

    For Each o In ListOrder
      If o.OrderAttributeAscending = AscendingOrder Then
        orderString &= sp & " " & o.OrderAttributeString
      Else
        orderString &= sp & " " & o.OrderAttributeString & " DESC"
      End If
      sp = ", "
    Next
    Return orderString
  End Function

  ''' <summary>
  ''' The setter discards its value and the getter always returns Passthrough.
  ''' </summary>
  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)
    End Set
  End Property

  ''' <summary>
  ''' The setter discards its value and the getter always returns Ignore.
  ''' </summary>
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)
    End Set
  End Property


  ''' <summary>
  ''' A new empty collection is built on each call, so mappings added to it are not kept.
  ''' </summary>
  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get
      Dim mappings As Data.Common.DataTableMappingCollection =
      New Data.Common.DataTableMappingCollection()
      Return mappings
    End Get
  End Property

  ''' <summary>
  ''' Adds no schema; it returns the data set's current tables as an array.
  ''' </summary>
  Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet,
                                  ByVal schemaType As System.Data.SchemaType
                                  ) As System.Data.DataTable() _
  Implements System.Data.IDataAdapter.FillSchema

    ' The bound is Count - 1 because VB array bounds are upper indexes, so a data set with no
    ' tables gives New DataTable(-1) {}, an empty array.
    Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}

    dataSet.Tables.CopyTo(dataTables, 0)

    Return dataTables
  End Function

  ''' <summary>
  ''' Any call throws InvalidOperationException.
  ''' </summary>
  Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer _
  Implements System.Data.IDataAdapter.Update
    Throw New System.InvalidOperationException()
  End Function

  Overridable Function GetFillParameters() As System.Data.IDataParameter() _
  Implements System.Data.IDataAdapter.GetFillParameters
    If fillDataParameters Is Nothing Then
      Dim ff As System.Data.Common.DbProviderFactory
      ff = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
      fillDataParameters = New System.Data.Common.DbParameter(-1) {}

    End If
    Return fillDataParameters
  End Function

  ''' <summary>
  ''' A dpClientReportsDataSet is filled directly. Any other DataSet gets a fresh typed set, which
  ''' is filled and then merged in. Every path returns 0, not a row count.
  ''' </summary>
  Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer _
  Implements System.Data.IDataAdapter.Fill, IdpClientReportsDataAdapter.Fill

    dpClientReportsSet = TryCast(dataSet, dpClientReportsDataSet)

    If (Not dpClientReportsSet Is Nothing) Then
      Return Fill(dpClientReportsSet)
    End If

    ' Merge copies the typed tables and rows into the caller's set, adding the tables it lacks.
    dpClientReportsSet = New dpClientReportsDataSet()
    Fill(dpClientReportsSet)
    dataSet.Merge(dpClientReportsSet)

    Return 0
  End Function

  ''' <summary>
  ''' Uses the same dispatch as Fill, passing startRow and maxRows through to the typed overload.
  ''' </summary>
  Overridable Function FillPage(ByVal dataSet As System.Data.DataSet,
                                ByVal startRow As Integer,
                                ByVal maxRows As Integer) As Integer _
  Implements IdpClientReportsDataAdapter.FillPage

    dpClientReportsSet = TryCast(dataSet, dpClientReportsDataSet)

    If (Not dpClientReportsSet Is Nothing) Then
      Return FillPage(dpClientReportsSet, startRow, maxRows)
    End If

    dpClientReportsSet = New dpClientReportsDataSet()
    FillPage(dpClientReportsSet, startRow, maxRows)
    dataSet.Merge(dpClientReportsSet)

    Return 0
  End Function

  ''' <summary>
  ''' Loads every matching client, because executePrivate(0, -1) takes the unpaged branch.
  ''' Initialize must run first: it resets the row buffers and picks up the ambient transaction
  ''' before the connection is requested.
  ''' </summary>
  Overridable Function Fill(ByVal dataSet As dpClientReportsDataSet) As Integer Implements IdpClientReportsDataAdapter.Fill
    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpClientReportsSet = dataSet
      ' The client loop replaces this row before it is used.
      rowClient = dpClientReportsSet.Client.NewClientRow()

      ' Rebuilt here so changes to Order made after construction apply to this fill.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' Execute Private method 
      executePrivate(0, -1)
    Finally
      ' Runs even when a query throws, so the DataStore is disposed on the error path too.
      Cleanup()
    End Try


    Return 0
  End Function

  ''' <summary>
  ''' startRow is a zero-based offset and maxRows is the page size; a negative maxRows reads all
  ''' rows, as Fill does.
  ''' </summary>
  Overridable Function FillPage(ByVal dataSet As dpClientReportsDataSet,
                                ByVal startRow As Integer, ByVal maxRows As Integer
                             ) As Integer Implements IdpClientReportsDataAdapter.FillPage
    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpClientReportsSet = dataSet
      rowClient = dpClientReportsSet.Client.NewClientRow()

      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' Execute Private method 
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Cleanup runs in Finally, so the DataStore is disposed even when the count query fails.
  ''' </summary>
  Public Overridable Function GetRecordCount() As Integer Implements IdpClientReportsDataAdapter.GetRecordCount
    Try
      Return GetInternalRecordCount()
    Finally
      Cleanup()
    End Try
  End Function

  ''' <summary>
  ''' Does not call Initialize, so Transaction is whatever the caller or an earlier fill set. The
  ''' WHERE clause and the Ethnicity join match the client query in executePrivate, so a filter that
  ''' names T2 columns works in both and the count matches an unpaged Fill.
  ''' </summary>
  Private Function GetInternalRecordCount() As Integer

    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    Dim sWhereString As String
    sWhereString = " WHERE " & filterString & "  (TM1.[ClientEntryTypeID] = 1) AND (TM1.[Deceased] = 0)"

    scmdbuf = "SELECT COUNT(*) FROM ([Client] TM1 LEFT JOIN [Ethnicity] T2 " &
              "ON T2.[EthnicityGUID] = TM1.[EthnicityGUID])" & sWhereString & "  "

    cmClientSelect1 = connDefault.GetCommand(scmdbuf, False)


    cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Select_
    ClientSelect1 = cmClientSelect1.FetchData()

    ' A DBNull result is mapped to 0.
    If ClientSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = ClientSelect1.GetInt32(0)
    End If
    ' Closed at once, since only one value is read.
    ClientSelect1.Close()

    Return m_RecordCount

  End Function

  ''' <summary>
  ''' Runs five queries in order on one connection: the clients, then the four lookup tables,
  ''' closing each reader before the next command is fetched. For paging, a negative maxRows reads
  ''' all rows. startRow 0 with maxRows of 0 or more uses TOP. Otherwise ROW_NUMBER numbers the
  ''' ordered rows and keeps rows startRow+1 to startRow+maxRows; for example, startRow 20 with
  ''' maxRows 10 keeps rows 21 to 30.
  ''' </summary>
  Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

    ' This table is not linked to Joins, so we can start to create the Where String
    m_WhereString = " WHERE " & filterString & "  (TM1.[ClientEntryTypeID] = 1) AND (TM1.[Deceased] = 0)"

    ' No subselect
    If maxRows >= 0 Then
      ' TOP applies after the ORDER BY, so this returns the first maxRows clients in Order; TOP 0
      ' returns no rows.
      If startRow = 0 Then
        scmdbuf = "SELECT TOP " & maxRows.ToString() &
                  "  TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[Gender], T2.[Ethnicity], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[EthnicityGUID], TM1.[Deceased], TM1.[ClientEntryTypeID], TM1.[DateOfBirth]  FROM ([Client] TM1 LEFT JOIN [Ethnicity] T2 " &
                  "ON T2.[EthnicityGUID] = TM1.[EthnicityGUID])" & m_WhereString & "" & orderString & ""
      Else
        If m_WhereString.TrimEnd(" ").CompareTo("".TrimEnd(" ")) = 0 Then
          sWhereSep = " WHERE "
        Else
          sWhereSep = " AND "
        End If
        ' The ordering moves inside OVER here, so Order needs at least one item in this branch,
        ' because ROW_NUMBER requires an ORDER BY. DK_PAGENUM starts at 1, hence startRow + 1.
        scmdbuf = " SELECT * FROM ( SELECT  TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], " &
                  "TM1.[Gender], T2.[Ethnicity], TM1.[FriendlyClientID], TM1.[PreferredName], " &
                  "TM1.[EthnicityGUID], TM1.[Deceased], TM1.[ClientEntryTypeID], TM1.[DateOfBirth], " &
                  "ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM   " &
                  "FROM ([Client] TM1 LEFT JOIN [Ethnicity] T2 " &
                  "ON T2.[EthnicityGUID] = TM1.[EthnicityGUID]) " & m_WhereString &
                  " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() &
                  " AND " & (startRow + maxRows).ToString()
      End If
    Else
      ' The unpaged form uses the same columns and join, with the ORDER BY appended.
      scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[Gender], T2.[Ethnicity], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[EthnicityGUID], TM1.[Deceased], TM1.[ClientEntryTypeID], TM1.[DateOfBirth] FROM ([Client] TM1 LEFT JOIN [Ethnicity] T2 " &
                "ON T2.[EthnicityGUID] = TM1.[EthnicityGUID])" & m_WhereString & "" & orderString & " "
    End If

    cmClientSelect2 = connDefault.GetCommand(scmdbuf, False)


    cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or Deklarit.Data.ErrorMask.Select_
    ' The loop below tests HasMoreRows before each row and refreshes it from Read at the end of
    ' each pass.
    ClientSelect2 = cmClientSelect2.FetchData()

    Dim m_Count As Integer = 0
    ' m_Count stops the loop at maxRows. With -1 it never matches, because m_Count starts at 0 and
    ' only grows; with 0 the loop ends before the first row.
    While (cmClientSelect2.HasMoreRows AndAlso Not m_Count = maxRows)
      ' Column indexes follow the SELECT list, from 0 for ClientGUID to 10 for DateOfBirth, so
      ' reordering the columns in scmdbuf means changing these indexes.
      m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
      ' First and last names are trimmed of trailing spaces; the other strings are stored as read.
      m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull).TrimEnd(" ")
      m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull).TrimEnd(" ")
      m_Gender = dsDefault.Db.GetString(ClientSelect2, 3, m__GenderIsNull)
      m_Ethnicity = dsDefault.Db.GetString(ClientSelect2, 4, m__EthnicityIsNull)
      m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 5, m__FriendlyClientIDIsNull)
      m_PreferredName = dsDefault.Db.GetString(ClientSelect2, 6, m__PreferredNameIsNull)
      ' EthnicityGUID, Deceased and ClientEntryTypeID are read into fields but are not copied into
      ' the row.
      m_EthnicityGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 7, m__EthnicityGUIDIsNull)
      m_Deceased = dsDefault.Db.GetBoolean(ClientSelect2, 8, m__DeceasedIsNull)
      m_ClientEntryTypeID = dsDefault.Db.GetInt32(ClientSelect2, 9, m__ClientEntryTypeIDIsNull)
      m_DateOfBirth = dsDefault.Db.GetDateTime(ClientSelect2, 10, m__DateOfBirthIsNull)

      ' Calculation of the Virtual Attribute
      m_Ethnicity = dsDefault.Db.GetString(ClientSelect2, 4, m__EthnicityIsNull)

      ' Calculation of the Virtual Attribute
      If Not m__DateOfBirthIsNull Then
        ' Age is computed from DateOfBirth against the current local time, so the same data can
        ' give different ages on different days.
        m_ClientAge = DateTimeUtil.Age(m_DateOfBirth, DateTime.Now)
      Else
        ' Nothing for an Integer is 0, so a client with no date of birth gets ClientAge 0 rather
        ' than DBNull.
        m_ClientAge = Nothing
      End If

      rowClient = dpClientReportsSet.Client.NewClientRow()
      ' IIf evaluates both values before choosing, which is harmless here because each is a plain
      ' field; when the null flag is set, DBNull is stored.
      rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
      rowClient("FirstName") = IIf(m__FirstNameIsNull, System.Convert.DBNull, m_FirstName)
      rowClient("LastName") = IIf(m__LastNameIsNull, System.Convert.DBNull, m_LastName)
      ' ClientAge is set through the typed property, with no null check.
      rowClient.ClientAge = m_ClientAge
      rowClient("Gender") = IIf(m__GenderIsNull, System.Convert.DBNull, m_Gender)
      rowClient("Ethnicity") = IIf(m__EthnicityIsNull, System.Convert.DBNull, m_Ethnicity)
      rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, System.Convert.DBNull, m_FriendlyClientID)
      rowClient("PreferredName") = IIf(m__PreferredNameIsNull, System.Convert.DBNull, m_PreferredName)

      ' AddRowClient adds and accepts the row, so it enters the table as Unchanged.
      AddRowClient()

      m_Count += 1

      cmClientSelect2.HasMoreRows = ClientSelect2.Read()
    End While
    ClientSelect2.Close()

    ' No subselect
    m_WhereString6 = ""
    ' For ReferralReason the query text is the same in every branch, because m_WhereString6 is
    ' empty, so all its rows are read whatever the paging. The branches differ only in the client
    ' subquery text held in m_SubSelTopString123.
    If maxRows >= 0 Then ' If maxRows < 0 : no paging (all rows)
      If startRow = 0 Then ' Only TOP needed
        ' Selects the first maxRows clients by ClientEntryTypeID, with the same filter as the
        ' client query.
        m_SubSelTopString123 = "(SELECT TOP " & maxRows.ToString() & " TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased]  FROM [Client]  TM1 " &
                               m_WhereString & " ORDER BY TM1.[ClientEntryTypeID] )"
        scmdbuf = "SELECT [ReferralReasonGUID], [ReferralReason] FROM [ReferralReason]" & m_WhereString6 & ""
      Else
        ' Uses the same numbering scheme as the paged client query, but orders by
        ' ClientEntryTypeID rather than by Order.
        m_SubSelTopString123 = "( SELECT * FROM ( SELECT TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased], ROW_NUMBER() OVER  ( " &
                               " ORDER BY TM1.[ClientEntryTypeID]  ) AS DK_PAGENUM   " &
                               "FROM [Client]  TM1  " & m_WhereString &
                               " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() &
                               " AND " & (startRow + maxRows).ToString() & ")"
        scmdbuf = "SELECT [ReferralReasonGUID], [ReferralReason] FROM [ReferralReason]" & m_WhereString6 & ""
      End If
    Else
      ' m_WhereString6 is empty at this point, so this test holds and sWhereSep becomes "".
      If m_WhereString6.TrimEnd(" ").CompareTo("".TrimEnd(" ")) = 0 Then
        sWhereSep = ""
      Else
        sWhereSep = ""
        If m_WhereString.TrimEnd(" ").CompareTo("".TrimEnd(" ")) <> 0 Then
          sWhereSep = " AND "
        Else
          sWhereSep = " WHERE "
        End If
        m_WhereString6 = m_WhereString6.Substring(7)
      End If
      m_SubSelTopString123 = "[Client]"
      scmdbuf = "SELECT [ReferralReasonGUID], [ReferralReason]" &
                " FROM [ReferralReason]" & m_WhereString6 & " "
    End If

    cmReferralReasonSelect1 = connDefault.GetCommand(scmdbuf, False)


    cmReferralReasonSelect1.ErrorMask = cmReferralReasonSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Select_
    ReferralReasonSelect1 = cmReferralReasonSelect1.FetchData()

    ' Only column 1, the text, is copied; the GUID in column 0 is not stored in the row.
    While cmReferralReasonSelect1.HasMoreRows
      m_ReferralReason = dsDefault.Db.GetString(ReferralReasonSelect1, 1, m__ReferralReasonIsNull)

      rowReferralReason = dpClientReportsSet.ReferralReason.NewReferralReasonRow()
      rowReferralReason("ReferralReason") = IIf(m__ReferralReasonIsNull, System.Convert.DBNull, m_ReferralReason)

      ' The row is added as Unchanged, like the client rows.
      AddRowReferralreason()

      cmReferralReasonSelect1.HasMoreRows = ReferralReasonSelect1.Read()
    End While
    ReferralReasonSelect1.Close()

    ' No subselect
    m_WhereString5 = ""
    ' Same pattern as the ReferralReason block, for [Supplements]: m_WhereString5 is empty, so
    ' every row is read.
    If maxRows >= 0 Then ' If maxRows < 0 : no paging (all rows)
      If startRow = 0 Then ' Only TOP needed
        m_SubSelTopString124 = "(SELECT TOP " & maxRows.ToString() & " TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased]  FROM [Client]  TM1 " &
                               m_WhereString & " ORDER BY TM1.[ClientEntryTypeID] )"
        scmdbuf = "SELECT [SupplementGUID], [SupplementDescription] FROM [Supplements]" & m_WhereString5 & ""
      Else
        m_SubSelTopString124 = "( SELECT * FROM ( SELECT TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased], ROW_NUMBER() OVER  ( " &
                               " ORDER BY TM1.[ClientEntryTypeID]  ) AS DK_PAGENUM   " &
                               "FROM [Client]  TM1  " & m_WhereString &
                               " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() &
                               " AND " & (startRow + maxRows).ToString() & ")"
        scmdbuf = "SELECT [SupplementGUID], [SupplementDescription] FROM [Supplements]" & m_WhereString5 & ""
      End If
    Else
      If m_WhereString5.TrimEnd(" ").CompareTo("".TrimEnd(" ")) = 0 Then
        sWhereSep = ""
      Else
        sWhereSep = ""
        If m_WhereString.TrimEnd(" ").CompareTo("".TrimEnd(" ")) <> 0 Then
          sWhereSep = " AND "
        Else
          sWhereSep = " WHERE "
        End If
        m_WhereString5 = m_WhereString5.Substring(7)
      End If
      m_SubSelTopString124 = "[Client]"
      scmdbuf = "SELECT [SupplementGUID], [SupplementDescription]" &
                " FROM [Supplements]" & m_WhereString5 & " "
    End If

    cmSupplementsSelect1 = connDefault.GetCommand(scmdbuf, False)


    cmSupplementsSelect1.ErrorMask = cmSupplementsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Select_
    SupplementsSelect1 = cmSupplementsSelect1.FetchData()

    While cmSupplementsSelect1.HasMoreRows
      ' As with ReferralReason, only the description in column 1 reaches the row.
      m_SupplementDescription = dsDefault.Db.GetString(SupplementsSelect1, 1, m__SupplementDescriptionIsNull)

      rowSupplements = dpClientReportsSet.Supplements.NewSupplementsRow()
      rowSupplements("SupplementDescription") = IIf(m__SupplementDescriptionIsNull, System.Convert.DBNull, m_SupplementDescription)

      AddRowSupplements()

      cmSupplementsSelect1.HasMoreRows = SupplementsSelect1.Read()
    End While
    SupplementsSelect1.Close()

    ' No subselect
    m_WhereString4 = ""
    ' Same pattern again for [MedicalConditions], reading the whole table.
    If maxRows >= 0 Then ' If maxRows < 0 : no paging (all rows)
      If startRow = 0 Then ' Only TOP needed
        m_SubSelTopString122 = "(SELECT TOP " & maxRows.ToString() & " TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased]  FROM [Client]  TM1 " &
                               m_WhereString & " ORDER BY TM1.[ClientEntryTypeID] )"
        scmdbuf = "SELECT [MedicalConditionGUID], [MedicalConditionDescription] FROM [MedicalConditions]" & m_WhereString4 & ""
      Else
        m_SubSelTopString122 = "( SELECT * FROM ( SELECT TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased], ROW_NUMBER() OVER  ( " &
                               " ORDER BY TM1.[ClientEntryTypeID]  ) AS DK_PAGENUM   " &
                               "FROM [Client]  TM1  " & m_WhereString &
                               " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() &
                               " AND " & (startRow + maxRows).ToString() & ")"
        scmdbuf = "SELECT [MedicalConditionGUID], [MedicalConditionDescription] FROM [MedicalConditions]" & m_WhereString4 & ""
      End If
    Else
      If m_WhereString4.TrimEnd(" ").CompareTo("".TrimEnd(" ")) = 0 Then
        sWhereSep = ""
      Else
        sWhereSep = ""
        If m_WhereString.TrimEnd(" ").CompareTo("".TrimEnd(" ")) <> 0 Then
          sWhereSep = " AND "
        Else
          sWhereSep = " WHERE "
        End If
        m_WhereString4 = m_WhereString4.Substring(7)
      End If
      m_SubSelTopString122 = "[Client]"
      scmdbuf = "SELECT [MedicalConditionGUID], [MedicalConditionDescription]" &
                " FROM [MedicalConditions]" & m_WhereString4 & " "
    End If

    cmMedicalConditionsSelect1 = connDefault.GetCommand(scmdbuf, False)


    cmMedicalConditionsSelect1.ErrorMask = cmMedicalConditionsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Select_
    MedicalConditionsSelect1 = cmMedicalConditionsSelect1.FetchData()

    While cmMedicalConditionsSelect1.HasMoreRows
      m_MedicalConditionDescription = dsDefault.Db.GetString(MedicalConditionsSelect1, 1, m__MedicalConditionDescriptionIsNull)

      rowMedicalConditions = dpClientReportsSet.MedicalConditions.NewMedicalConditionsRow()
      rowMedicalConditions("MedicalConditionDescription") = IIf(m__MedicalConditionDescriptionIsNull, System.Convert.DBNull, m_MedicalConditionDescription)

      AddRowMedicalconditions()

      cmMedicalConditionsSelect1.HasMoreRows = MedicalConditionsSelect1.Read()
    End While
    MedicalConditionsSelect1.Close()

    ' No subselect
    m_WhereString3 = ""
    ' The last lookup block, for [Medications], is also unfiltered.
    If maxRows >= 0 Then ' If maxRows < 0 : no paging (all rows)
      If startRow = 0 Then ' Only TOP needed
        m_SubSelTopString110 = "(SELECT TOP " & maxRows.ToString() & " TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased]  FROM [Client]  TM1 " &
                               m_WhereString & " ORDER BY TM1.[ClientEntryTypeID] )"
        scmdbuf = "SELECT [MedicationGUID], [Medication] FROM [Medications]" & m_WhereString3 & ""
      Else
        m_SubSelTopString110 = "( SELECT * FROM ( SELECT TM1.[ClientGUID],TM1.[ClientEntryTypeID],TM1.[Deceased], ROW_NUMBER() OVER  ( " &
                               " ORDER BY TM1.[ClientEntryTypeID]  ) AS DK_PAGENUM   " &
                               "FROM [Client]  TM1  " & m_WhereString &
                               " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() &
                               " AND " & (startRow + maxRows).ToString() & ")"
        scmdbuf = "SELECT [MedicationGUID], [Medication] FROM [Medications]" & m_WhereString3 & ""
      End If
    Else
      If m_WhereString3.TrimEnd(" ").CompareTo("".TrimEnd(" ")) = 0 Then
        sWhereSep = ""
      Else
        sWhereSep = ""
        If m_WhereString.TrimEnd(" ").CompareTo("".TrimEnd(" ")) <> 0 Then
          sWhereSep = " AND "
        Else
          sWhereSep = " WHERE "
        End If
        m_WhereString3 = m_WhereString3.Substring(7)
      End If
      m_SubSelTopString110 = "[Client]"
      scmdbuf = "SELECT [MedicationGUID], [Medication]" &
                " FROM [Medications]" & m_WhereString3 & " "
    End If

    cmMedicationsSelect1 = connDefault.GetCommand(scmdbuf, False)


    cmMedicationsSelect1.ErrorMask = cmMedicationsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Select_
    MedicationsSelect1 = cmMedicationsSelect1.FetchData()

    While cmMedicationsSelect1.HasMoreRows
      m_Medication = dsDefault.Db.GetString(MedicationsSelect1, 1, m__MedicationIsNull)

      rowMedications = dpClientReportsSet.Medications.NewMedicationsRow()
      rowMedications("Medication") = IIf(m__MedicationIsNull, System.Convert.DBNull, m_Medication)

      AddRowMedications()

      cmMedicationsSelect1.HasMoreRows = MedicationsSelect1.Read()
    End While
    MedicationsSelect1.Close()

    ' Fill and FillPage also call Cleanup from their Finally, so after a successful fill it runs
    ' twice.
    Cleanup()
  End Sub

  ''' <summary>
  ''' Disposes only dsDefault; the readers are closed by executePrivate and GetInternalRecordCount
  ''' as each query finishes.
  ''' </summary>
  Protected Sub Cleanup()

    dsDefault.Dispose()

  End Sub

  ''' <summary>
  ''' AcceptChanges right after the add marks the row Unchanged, so the filled set reports no
  ''' pending inserts through GetChanges.
  ''' </summary>
  Private Sub AddRowClient()
    dpClientReportsSet.Client.AddClientRow(rowClient)
    rowClient.AcceptChanges()
  End Sub

  ''' <summary>
  ''' Setting it stores the raw condition and derives filterString through
  ''' QueryHelper.AddFilterString. filterString goes straight after WHERE and before the fixed
  ''' client conditions, in both the data query and the count query. If Filter is never set,
  ''' filterString is Nothing, which &amp; treats as an empty string.
  ''' </summary>
  <CLSCompliant(False)> Public Property Filter() As String Implements IdpClientReportsDataAdapter.Filter
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property

  ''' <summary>
  ''' The default sort is ClientEntryTypeID ascending, giving " ORDER BY  TM1.[ClientEntryTypeID]".
  ''' </summary>
  Private Sub Init_order_Client()
    Order = New ArrayList
    Order.Add(New OrderAttribute(Attribute.ClientEntryTypeID, True))
  End Sub

  ''' <summary>
  ''' Maps an Attribute to its column text through attributeNames; a value past the last enum member
  ''' is outside the array's bounds.
  ''' </summary>
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    Return attributeNames(attribute)
  End Function

  ''' <summary>
  ''' Like AddRowClient, each of these helpers adds the row and then accepts it.
  ''' </summary>
  Private Sub AddRowReferralreason()
    dpClientReportsSet.ReferralReason.AddReferralReasonRow(rowReferralReason)
    rowReferralReason.AcceptChanges()
  End Sub

  Private Sub AddRowSupplements()
    dpClientReportsSet.Supplements.AddSupplementsRow(rowSupplements)
    rowSupplements.AcceptChanges()
  End Sub

  Private Sub AddRowMedicalconditions()
    dpClientReportsSet.MedicalConditions.AddMedicalConditionsRow(rowMedicalConditions)
    rowMedicalConditions.AcceptChanges()
  End Sub

  Private Sub AddRowMedications()
    dpClientReportsSet.Medications.AddMedicationsRow(rowMedications)
    rowMedications.AcceptChanges()
  End Sub

  ''' <summary>
  ''' A sort item for Order. The column text is looked up once in the constructor from
  ''' attributeNames, and GetOrderString uses OrderAttributeString, so changing OrderAttributeName
  ''' later does not alter the sort.
  ''' </summary>
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Sub New(ByVal orderAttributeName As Attribute,
            ByVal orderAttributeAscending As Boolean
           )

      ' Save parameters
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = orderAttributeAscending
      OrderAttributeString = attributeNames(Me.OrderAttributeName)

    End Sub

    ''' <summary>
    ''' The single-argument form sorts ascending.
    ''' </summary>
    Sub New(ByVal orderAttributeName As Attribute)

      ' Save parameters
      Me.OrderAttributeName = orderAttributeName
      OrderAttributeAscending = True
      OrderAttributeString = attributeNames(Me.OrderAttributeName)

    End Sub
  End Class

  ''' <summary>
  ''' Resets per-fill state, meaning the SQL buffers, the row buffers with their null flags, and the
  ''' lookup where strings, so values from a previous fill don't carry into the next.
  ''' </summary>
  Private Sub Initialize()

    ' Resources to be used
    resourceManager = Deklarit.Utils.ResourceManager.Instance

    resourceManagerTables = New System.Resources.ResourceManager("Tables",
                                                                 System.Reflection.Assembly.GetExecutingAssembly()
                                                                 )

    ' GetRecordCount
    scmdbuf = ""

    ' FillPage
    m_WhereString = ""

    m_RecordCount = 0

    sWhereSep = ""


    m__ClientGUIDIsNull = False
    m_ClientGUID = Guid.Empty

    m__FirstNameIsNull = False
    m_FirstName = ""

    m__LastNameIsNull = False
    m_LastName = ""

    m__GenderIsNull = False
    m_Gender = ""

    m__EthnicityIsNull = False
    m_Ethnicity = ""

    m__FriendlyClientIDIsNull = False
    m_FriendlyClientID = ""

    m__PreferredNameIsNull = False
    m_PreferredName = ""


    m__EthnicityGUIDIsNull = False
    m_EthnicityGUID = Guid.Empty

    m__DeceasedIsNull = False
    m_Deceased = False

    m__ClientEntryTypeIDIsNull = False
    m_ClientEntryTypeID = Nothing

    m__DateOfBirthIsNull = False
    m_DateOfBirth = Nothing

    m_ClientAge = Nothing

    ' Variables used for assert purposes (restrictions)

    m_SubSelTopString123 = ""

    m_WhereString6 = ""

    whereFixed = False
    m__ReferralReasonIsNull = False
    m_ReferralReason = ""

    m_SubSelTopString124 = ""

    m_WhereString5 = ""

    m__SupplementDescriptionIsNull = False
    m_SupplementDescription = ""

    m_SubSelTopString122 = ""

    m_WhereString4 = ""

    m__MedicalConditionDescriptionIsNull = False
    m_MedicalConditionDescription = ""

    m_SubSelTopString110 = ""

    m_WhereString3 = ""

    m__MedicationIsNull = False
    m_Medication = ""


    ' Take care of Transaction object if not set from outside
    If (Transaction Is Nothing) Then
      ' This runs only when no transaction was set from outside. It reads the thread data slot
      ' named by DeklaritTransaction.TransactionSlotName, so a transaction the current thread
      ' stored there is passed to GetReadWriteConnection.
      Transaction = Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End If
  End Sub


  ''' <summary>
  ''' Sort keys for OrderAttribute. Each value indexes attributeNames, so a new member needs a
  ''' matching entry at the same position.
  ''' </summary>
  Public Enum Attribute
    ClientEntryTypeID

    ClientGUID

    FirstName

    LastName

    Gender

    Ethnicity

    FriendlyClientID

    PreferredName

  End Enum

  ''' <summary>
  ''' Column text for each Attribute, in enum order. Ethnicity uses the T2 alias of the Ethnicity
  ''' table, which both the client query and the count query join.
  ''' </summary>
  Private Shared attributeNames() As String =
                              {"TM1.[ClientEntryTypeID]", "TM1.[ClientGUID]",
                               "TM1.[FirstName]", "TM1.[LastName]", "TM1.[Gender]",
                               "T2.[Ethnicity]", "TM1.[FriendlyClientID]",
                               "TM1.[PreferredName]"
                              }

#End Region

End Class

End Namespace
