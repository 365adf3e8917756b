' Reads rows of the Users table from SQL Server through a Deklarit data store and returns a
' forward-only reader over either all users or only those matching one user ID, title GUID or
' access level ID. Each Open method first calls init_reader to release the previous set of objects
' and build a new data store. It then takes a connection, builds the select with its parameter and
' executes it. The last connection, command and reader are kept in fields, so Dispose or Close on
' this object closes the reader handed out most recently.
#Region "Usings"

Imports System.Data.SqlClient

Imports vellaLix.BELBENIA.SQL
Imports Deklarit.Data

#End Region 'Usings


Namespace MPBF.SQL

    ''' <summary>
    ''' Owns the data store and connection behind the reader it returns, so the caller must Dispose
    ''' or Close it after reading.
    ''' </summary>
    Public Class UsersDataReader
        Implements IDisposable

#Region "Declarations"
        Private scmdbuf As String
        ''' <summary>
        ''' Guards Dispose so the reader, connection and data store are each released once;
        ''' init_reader sets it back to False whenever it builds a new set.
        ''' </summary>
        Private m_Disposed As Boolean
        ''' <summary>
        ''' Cleanup disposes this but leaves the reference set, which is why the next init_reader
        ''' finds it non-Nothing and calls Dispose.
        ''' </summary>
        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Private cmUsersSelect7 As ReadWriteCommand
        ''' <summary>
        ''' Holds the reader last given to the caller, so Dispose can close it even if the caller
        ''' never does.
        ''' </summary>
        Private UsersSelect7 As IDataReader
#End Region

        Public Sub New()
        End Sub

        Private Sub init_reader()
            ' Dispose runs before Initialize clears m_Disposed. If the object was already
            ' disposed, the flag is still True and the call is skipped, so nothing is closed
            ' twice. Swapping the two calls would close the old reader, connection and data store
            ' again.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            Dim dbmsHandler As IDbmsHandler = New SqlServer2005Handler()
            dsDefault = New DataStore(dbmsHandler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Each Open runs this again, so the earlier data store, connection and reader are
            ' released and replaced, and Dispose acts on the most recent set.
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            ' NOLOCK reads without taking shared locks, so uncommitted rows may appear. Rows are
            ' ordered by UserID, and all four queries select the same columns in the same order,
            ' so callers can read any of them by ordinal alike.
            cmUsersSelect7 = connDefault.GetCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WITH (NOLOCK) ORDER BY TM1.[UserID] ", False)
            ' With CommandBehavior.CloseConnection, closing the reader also closes its connection,
            ' so a caller that only closes the reader does not leave the connection open.
            UsersSelect7 = cmUsersSelect7.ExecuteReader(CommandBehavior.CloseConnection)

            ' The caller gets the same reader held in UsersSelect7, so disposing this object or
            ' calling any Open again closes it underneath the caller; read it through first.
            Open = UsersSelect7
        End Function

        Public Function OpenByUserID(ByVal userID As Int32) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            ' A userID with no matching row still yields an open reader, whose first Read returns
            ' False.
            cmUsersSelect7 = connDefault.GetCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WITH (NOLOCK) WHERE TM1.[UserID] = @UserID ORDER BY TM1.[UserID] ", False)
            With cmUsersSelect7
                ' The parameter is added only when the command has none, so a command that already
                ' carries it does not get a second one. SetParameter(0, ...) then fills slot 0,
                ' which must be @UserID.
                If (.IDbCommand.Parameters.Count = 0) Then
                    .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
                End If
                cmUsersSelect7.SetParameter(0, userID)
            End With
            UsersSelect7 = cmUsersSelect7.ExecuteReader(CommandBehavior.CloseConnection)

            OpenByUserID = UsersSelect7
        End Function

        Public Function OpenByUserTitleGUID(ByVal userTitleGUID As Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            ' Nothing in the query limits the match to one row, so the reader may yield several
            ' users, ordered by UserID.
            cmUsersSelect7 = connDefault.GetCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WITH (NOLOCK) WHERE TM1.[UserTitleGUID] = @UserTitleGUID ORDER BY TM1.[UserID] ", False)
            With cmUsersSelect7
                If (.IDbCommand.Parameters.Count = 0) Then
                    .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserTitleGUID", DbType.Guid))
                End If
                cmUsersSelect7.SetParameter(0, userTitleGUID)
            End With
            UsersSelect7 = cmUsersSelect7.ExecuteReader(CommandBehavior.CloseConnection)

            OpenByUserTitleGUID = UsersSelect7
        End Function

        ''' <summary>
        ''' Follows the same steps as OpenByUserID but filters on AccessLevelID. An ID that no user
        ''' has gives a reader with no rows.
        ''' </summary>
        Public Function OpenByAccessLevelID(ByVal accessLevelID As Int32) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()
            cmUsersSelect7 = connDefault.GetCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WITH (NOLOCK) WHERE TM1.[AccessLevelID] = @AccessLevelID ORDER BY TM1.[UserID] ", False)
            With cmUsersSelect7
                If (.IDbCommand.Parameters.Count = 0) Then
                    .IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AccessLevelID", DbType.Int32))
                End If
                cmUsersSelect7.SetParameter(0, accessLevelID)
            End With
            UsersSelect7 = cmUsersSelect7.ExecuteReader(CommandBehavior.CloseConnection)

            OpenByAccessLevelID = UsersSelect7
        End Function

        '
        ' Dispose Methods
        '

        ' Public implementation of Dispose pattern callable by consumers.
        Public Sub Dispose() Implements IDisposable.Dispose
            If Not m_Disposed Then
                m_Disposed = True
                ' The flag is set first, so a second call from Close or a later Open does nothing.
                ' The nested Try/Finally releases the reader, then the connection, then the data
                ' store, and each step still runs if the one before it throws.
                Try
                    If UsersSelect7 IsNot Nothing Then UsersSelect7.Close()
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
        ''' Same as Dispose; calling both is harmless because of the m_Disposed guard.
        ''' </summary>
        Public Sub Close()
            Dispose()
        End Sub

        ''' <summary>
        ''' Runs last in Dispose, after the reader and connection closes, whether or not those
        ''' closes threw.
        ''' </summary>
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub ' Cleanup

        Private Sub Initialize()
            ' Cleared here and again at the end of init_reader, so the new set counts as not yet
            ' disposed.
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class

End Namespace
