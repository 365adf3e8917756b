' Opens forward-only readers over the Referrers table, joined to titles, postcodes and state
' regions. Each query either returns all rows or filters on one GUID column, and the results are
' always ordered by ReferrerGUID. Every Open method first calls init_reader, which tears down any
' store, connection and reader left from an earlier call and then builds a fresh DataStore, so one
' instance backs one live reader at a time. Dispose, or Close, releases the reader, the connection
' and the store in that order.
Imports Deklarit.Data
Imports DeKlaritLibrary
Imports DeKlaritLibrary.General
Imports DeKlaritLibrary.General.Logging
Imports DeKlaritLibrarySqlServerCe
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports MPBF
Imports MPBFPrincipal

Namespace MPBF.SQLCE

    ''' <summary>
    ''' The caller reads the returned IDataReader but should still call Close or Dispose on this
    ''' object, because only that also disposes the data store.
    ''' </summary>
    Public Class ReferrersDataReader
        Implements IDisposable

        Private scmdbuf As String
        ''' <summary>
        ''' Guards Dispose so it acts once per Open; init_reader clears it again, so a reused
        ''' instance can be disposed again after each new query.
        ''' </summary>
        Private m_Disposed As Boolean
        ''' <summary>
        ''' Created anew by every Open; a non-Nothing value is what tells init_reader that an
        ''' earlier query's resources must be released first.
        ''' </summary>
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Command and reader from the latest Open; each Open overwrites both, so only the most
        ''' recent reader is closed by Dispose.
        ''' </summary>
        Private cmReferrersSelect7 As ReadWriteCommand
        Private ReferrersSelect7 As IDataReader

        Public Sub New()
        End Sub

        Private Sub init_reader()
            ' Dispose closes the previous reader and connection before the fields are overwritten;
            ' if the caller already disposed, m_Disposed is True and this call does nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' The new store has nothing to release yet, so the flag is cleared to let the next
            ' Dispose run its full teardown.
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            ' This unfiltered query returns the same 26 columns as the filtered queries.
            cmReferrersSelect7 = connDefault.GetNewCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode] FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID]) ORDER BY TM1.[ReferrerGUID] ", False)
            ' With CloseConnection, closing the reader also closes its connection, so a caller
            ' that only closes the reader does not leave the connection open; Dispose still closes
            ' connDefault explicitly as well.
            ReferrersSelect7 = cmReferrersSelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferrersSelect7
        End Function

        ''' <summary>
        ''' Returns the rows whose ReferrerGUID equals the argument, or an empty reader when none
        ''' match.
        ''' </summary>
        Public Function OpenByReferrerGUID(ByVal referrerGUID As Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmReferrersSelect7 = connDefault.GetNewCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode] FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferrerGUID] = ? ORDER BY TM1.[ReferrerGUID] ", False)
            ' A parameter is added only when the command has none, so a command that already
            ' carries one never gets a second; index 0 on the next line relies on it being the
            ' single parameter bound to the single ? placeholder.
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then cmReferrersSelect7.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ReferrerGUID", SqlDbType.UniqueIdentifier))
            cmReferrersSelect7.SetParameterGuid(0, referrerGUID)
            ReferrersSelect7 = cmReferrersSelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferrersSelect7
        End Function

        ''' <summary>
        ''' Returns every referrer linked to one referral source, in ReferrerGUID order, or no rows
        ''' if none are linked.
        ''' </summary>
        Public Function OpenByReferralSourceGUID(ByVal referralSourceGUID As Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmReferrersSelect7 = connDefault.GetNewCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode] FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferralSourceGUID] = ? ORDER BY TM1.[ReferrerGUID] ", False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then cmReferrersSelect7.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ReferralSourceGUID", SqlDbType.UniqueIdentifier))
            cmReferrersSelect7.SetParameterGuid(0, referralSourceGUID)
            ReferrersSelect7 = cmReferrersSelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferrersSelect7
        End Function

        ''' <summary>
        ''' Filters on the title foreign key; because the join to Titles is a LEFT JOIN, each
        ''' matching referrer appears once, with its title text, or Nothing in that column if no
        ''' title row matches.
        ''' </summary>
        Public Function OpenByReferrerTitleGUID(ByVal referrerTitleGUID As Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmReferrersSelect7 = connDefault.GetNewCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode] FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferrerTitleGUID] = ? ORDER BY TM1.[ReferrerGUID] ", False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then cmReferrersSelect7.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ReferrerTitleGUID", SqlDbType.UniqueIdentifier))
            cmReferrersSelect7.SetParameterGuid(0, referrerTitleGUID)
            ReferrersSelect7 = cmReferrersSelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferrersSelect7
        End Function

        ''' <summary>
        ''' Filters on the postcode foreign key; suburb, postcode, state ID and state region come
        ''' from the LEFT JOINs and are null when the postcode or state row is absent.
        ''' </summary>
        Public Function OpenByReferrerPostcodeGUID(ByVal referrerPostcodeGUID As Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmReferrersSelect7 = connDefault.GetNewCommand("SELECT TM1.[ReferrerGUID], TM1.[ReferrerCreated], T2.[Title] AS ReferrerTitleDescription, TM1.[ReferrerFirstName], TM1.[ReferrerLastName], TM1.[ReferrerOrganisation], TM1.[ReferrerPhone1], TM1.[ReferrerPhone2], TM1.[ReferrerFax], TM1.[ReferrerAddressLine1], TM1.[ReferrerAddressLine2], TM1.[ReferrerProviderID], T3.[Suburb] AS ReferrerSuburb, T3.[Postcode] AS ReferrerPostcode, T4.[StateRegion] AS ReferrerStateRegion, TM1.[ReferrerEmail], TM1.[ArgusEmailAddress], TM1.[ReferrerSecureMessagingProvider], TM1.[ReferralNetUserID], TM1.[MedicalObjectsUserID], TM1.[ReferrerInactive], TM1.[ReferralSourceGUID], TM1.[ReferrerTitleGUID] AS ReferrerTitleGUID, TM1.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, T3.[StateID] AS ReferrerStateID, TM1.[ReferrerATAPSCode] FROM ((([Referrers] TM1 LEFT JOIN [Titles] T2 ON T2.[TitleGUID] = TM1.[ReferrerTitleGUID]) LEFT JOIN [Postcode] T3 ON T3.[PostcodeGUID] = TM1.[ReferrerPostcodeGUID]) LEFT JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID]) WHERE TM1.[ReferrerPostcodeGUID] = ? ORDER BY TM1.[ReferrerGUID] ", False)
            If cmReferrersSelect7.IDbCommand.Parameters.Count = 0 Then cmReferrersSelect7.IDbCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("ReferrerPostcodeGUID", SqlDbType.UniqueIdentifier))
            cmReferrersSelect7.SetParameter(0, referrerPostcodeGUID)
            ReferrersSelect7 = cmReferrersSelect7.ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferrersSelect7
        End Function

        ''' <summary>
        ''' Order matters: the reader is closed before its connection, and the store is disposed
        ''' last. The nested Try/Finally blocks make each later step run even when an earlier Close
        ''' throws. The flag is set first, so a repeated call, or one made from init_reader after
        ''' the caller already disposed, does nothing.
        ''' </summary>
        Public Sub Dispose() Implements System.IDisposable.Dispose
            If Not m_Disposed Then
                m_Disposed = True
                Try
                    If ReferrersSelect7 IsNot Nothing Then ReferrersSelect7.Close()
                Finally
                    Try
                        If connDefault IsNot Nothing Then connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Same effect as Dispose; it exists so callers can use the familiar reader-style Close.
        ''' </summary>
        Public Sub Close()
            Dispose()
        End Sub

        ''' <summary>
        ''' Disposes the store but leaves dsDefault set. On the next Open, init_reader therefore
        ''' still calls Dispose, which is then a no-op because m_Disposed is already True.
        ''' </summary>
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the per-query state before init_reader creates the new store; called only from
        ''' init_reader, after the previous query has been disposed.
        ''' </summary>
        Private Sub Initialize()

            m_Disposed = False
            scmdbuf = ""

        End Sub

    End Class

End Namespace
