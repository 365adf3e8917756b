' Runs read-only queries against the Referrers table on SQL Server and returns a forward-only data
' reader over the rows. Open returns every referrer. Each OpenBy method filters on one GUID
' column. All five share the same joined column list and sort by ReferrerGUID. Each call goes
' through init_reader, takes a connection from the store, builds the command and executes it,
' keeping the store, connection, command and reader in fields. Because those fields are shared, an
' instance serves one reader at a time, and Dispose or Close releases the reader, the connection
' and the store in that order.
Namespace MPBF.SQL
Public Class ReferrersDataReader
    Implements IDisposable

    Private scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so its release chain runs once per opening; init_reader and Initialize set it
    ''' back to False.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Created anew by init_reader on every Open call and disposed last, by Cleanup.
    ''' </summary>
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmReferrersSelect8 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' Reader from the latest query; the same object is returned to the caller and is closed by
    ''' Dispose.
    ''' </summary>
    Private ReferrersSelect8 As System.Data.IDataReader

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Each Open calls this, so every call releases the previous store, connection and reader,
    ''' builds a new data store and clears m_Disposed. An instance can therefore be opened again.
    ''' </summary>
    Private Sub init_reader()
        ' The test is on dsDefault rather than m_Disposed, so the first call skips the release.
        ' Later calls still call Dispose even after Close, but there the flag makes Dispose do
        ' nothing.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
	    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", vellaLix.MPBF.SQL.Configuration.ConnectionString, vellaLix.MPBF.SQL.DeklaritTransaction.TransactionSlotName)
	    m_Disposed = False
	End Sub

	Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' The LEFT JOINs keep referrers that have no title or no postcode and give null in the
        ' joined columns. State comes through the postcode's StateID, so a referrer with no
        ' postcode also has no state region. WITH (NOLOCK) reads without taking shared locks.
        cmReferrersSelect8 = connDefault.GetCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) ORDER BY TM1.[ReferrerGUID] ", False)
        ' CloseConnection asks that closing the returned reader also close its connection, so a
        ' caller who only closes the reader still frees the connection.
        ReferrersSelect8 = cmReferrersSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferrersSelect8
    End Function

    Public Function OpenByReferrerGUID(ByVal referrerGUID As Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmReferrersSelect8 = connDefault.GetCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferrerGUID] = @ReferrerGUID ORDER BY TM1.[ReferrerGUID] ", False)
	    ' The parameter is added only when the command has none, so a command that GetCommand
	    ' hands back already carrying one does not get a second. Setting the value by index 0
	    ' below relies on it being the only parameter.
	    If (cmReferrersSelect8.IDbCommand.Parameters.Count = 0) Then
	        cmReferrersSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerGUID", DbType.Guid))
	    End If
        ' Binds by position, not by name, so the value reaches @ReferrerGUID only because it is
        ' the sole parameter.
        cmReferrersSelect8.SetParameterGuid(0, referrerGUID)
	    ReferrersSelect8 = cmReferrersSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferrersSelect8
    End Function

    Public Function OpenByReferralSourceGUID(ByVal referralSourceGUID As Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmReferrersSelect8 = connDefault.GetCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferralSourceGUID] = @ReferralSourceGUID ORDER BY TM1.[ReferrerGUID] ", False)
	    ' Uses the same add-once guard as OpenByReferrerGUID, here for @ReferralSourceGUID.
	    If (cmReferrersSelect8.IDbCommand.Parameters.Count = 0) Then
	        cmReferrersSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferralSourceGUID", DbType.Guid))
	    End If
        cmReferrersSelect8.SetParameterGuid(0, referralSourceGUID)
	    ReferrersSelect8 = cmReferrersSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferrersSelect8
    End Function

    Public Function OpenByReferrerTitleGUID(ByVal referrerTitleGUID As Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmReferrersSelect8 = connDefault.GetCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferrerTitleGUID] = @ReferrerTitleGUID ORDER BY TM1.[ReferrerGUID] ", False)
	    ' Rows whose ReferrerTitleGUID is null never match, because an equality test against null
	    ' is not true in SQL.
	    If (cmReferrersSelect8.IDbCommand.Parameters.Count = 0) Then
	        cmReferrersSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerTitleGUID", DbType.Guid))
	    End If
        cmReferrersSelect8.SetParameterGuid(0, referrerTitleGUID)
	    ReferrersSelect8 = cmReferrersSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferrersSelect8
    End Function

    Public Function OpenByReferrerPostcodeGUID(ByVal referrerPostcodeGUID As Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        cmReferrersSelect8 = connDefault.GetCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID FROM ((([Referrers] TM1 WITH (NOLOCK) LEFT JOIN [Titles] T2 WITH (NOLOCK) ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 WITH (NOLOCK) ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 WITH (NOLOCK) ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferrerPostcodeGUID] = @ReferrerPostcodeGUID ORDER BY TM1.[ReferrerGUID] ", False)
	    ' Filters on the referrer's own postcode key, so all referrers that share a postcode come
	    ' back together, still sorted by ReferrerGUID.
	    If (cmReferrersSelect8.IDbCommand.Parameters.Count = 0) Then
	        cmReferrersSelect8.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ReferrerPostcodeGUID", DbType.Guid))
	    End If
        cmReferrersSelect8.SetParameter(0, referrerPostcodeGUID)
	    ReferrersSelect8 = cmReferrersSelect8.ExecuteReader(CommandBehavior.CloseConnection)
        Return ReferrersSelect8
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
	    ' The flag is set before anything is released, so a second call does not repeat the chain,
	    ' nor does a call made after one that threw part way.
	    If Not (m_Disposed) Then
	        m_Disposed = True
	        ' The nested Try/Finally blocks make each later step run even if an earlier one
	        ' throws: the reader is closed first, then the connection, then the store is disposed
	        ' through Cleanup.
	        Try
	            If ReferrersSelect8 IsNot Nothing Then ReferrersSelect8.Close()
	        Finally
	            Try
	                If connDefault IsNot Nothing Then connDefault.Close()
	            Finally
	                Me.Cleanup()
	            End Try
	        End Try
	    End If
	End Sub

    ''' <summary>
    ''' Same effect as Dispose; the instance can still be opened again afterwards.
    ''' </summary>
    Public Sub Close()
	    Me.Dispose()
	End Sub

    ''' <summary>
    ''' Last step of Dispose. It disposes dsDefault but does not clear the field, so the next
    ''' init_reader still finds it set.
    ''' </summary>
    Protected Sub Cleanup()
	    If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub

    ''' <summary>
    ''' Called by init_reader right after any release, so the flag is False before the new store is
    ''' created; it also resets scmdbuf.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
End Class
End Namespace
