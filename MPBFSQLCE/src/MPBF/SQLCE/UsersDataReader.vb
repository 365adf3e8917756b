' Opens forward-only readers over the Users table of a SQL Server Compact database, returning all
' rows or the rows matching a user ID, title GUID or access level, always ordered by UserID. Each
' Open method calls init_reader to tear down any earlier reader and build a new data store from
' the configured connection string. It then takes a read-write connection, builds the command,
' binds at most one positional parameter and executes with CommandBehavior.CloseConnection. The
' instance holds one reader at a time, so opening again closes a reader returned earlier. Dispose,
' or Close which only calls it, closes the reader, then the connection, then disposes the data
' store.
Imports Deklarit.Data
Imports System.Data.SqlServerCe
Imports System.Configuration


Namespace MPBF.SQLCE
Public Class UsersDataReader
 Implements IDisposable

#Region " Members "

    Private scmdbuf As String
    ''' <summary>
    ''' Guards Dispose so its teardown runs once per opened reader; Initialize and init_reader clear
    ''' it so the next reader's Dispose can run again.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Stays Nothing until the first Open, which is how init_reader tells a first call from a later
    ''' one.
    ''' </summary>
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmUsersSelect6 As ReadWriteCommand

    ''' <summary>
    ''' The reader handed to callers, yet still owned here: Dispose closes it even if the caller is
    ''' still reading.
    ''' </summary>
    Private UsersSelect6 As IDataReader

#End Region

    ' ** Data Reader Methods - Modify to your liking **
    Private Sub init_reader()
        ' On the first call dsDefault is Nothing and teardown is skipped; if the caller already
        ' disposed, m_Disposed is True and Dispose returns at once, so nothing is closed twice.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' A fresh data store is built on every Open call; a second Open disposes the earlier
        ' reader, connection and data store first.
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    'Method to create the datareader
    Public Function Open() As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' All four Open methods select the same columns in the same order, so callers reading by
        ' ordinal see one layout whichever filter they use.
        cmUsersSelect6 = connDefault.GetNewCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 ORDER BY TM1.[UserID] ", False)
        ' CloseConnection makes closing the returned reader also close its connection; Dispose
        ' still closes connDefault as a second step.
        UsersSelect6 = cmUsersSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return UsersSelect6
    End Function
    'Method to create the datareader
    Public Function OpenByUserID(ByVal userID As Int32) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmUsersSelect6 = connDefault.GetNewCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WHERE TM1.[UserID] = ? ORDER BY TM1.[UserID] ", False)
        ' The ? placeholder is positional, so exactly one parameter must sit at index 0; this
        ' guard keeps a command that already has parameters from gaining a second one.
        If cmUsersSelect6.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect6.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserID", System.Data.SqlDbType.Int))
        End If
        ' For example, userID 5 yields only rows whose UserID is 5; when no row matches, the
        ' reader is empty and its first Read returns False.
        cmUsersSelect6.SetParameter(0, userID)
        UsersSelect6 = cmUsersSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return UsersSelect6
    End Function
    'Method to create the datareader
    Public Function OpenByUserTitleGUID(ByVal userTitleGUID As System.Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmUsersSelect6 = connDefault.GetNewCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WHERE TM1.[UserTitleGUID] = ? ORDER BY TM1.[UserID] ", False)
        If cmUsersSelect6.IDbCommand.Parameters.Count = 0 Then
            ' UniqueIdentifier matches the Guid argument so the comparison against UserTitleGUID
            ' is made on the GUID type.
            cmUsersSelect6.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("UserTitleGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        cmUsersSelect6.SetParameter(0, userTitleGUID)
        UsersSelect6 = cmUsersSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return UsersSelect6
    End Function
    'Method to create the datareader
    Public Function OpenByAccessLevelID(ByVal accessLevelID As Int32) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        ' Unlike the UserID filter, this can match many users, which come back ordered by UserID.
        cmUsersSelect6 = connDefault.GetNewCommand("SELECT TM1.[UserID], TM1.[UserDateCreated], TM1.[MustChangePasswordAtLogin], TM1.[IsAdmin], TM1.[UserPassword], TM1.[UserEnabled], TM1.[UserFirstname], TM1.[UserLastName], TM1.[LastLoggedOn], TM1.[UsersTimestamp], TM1.[UserDateOfBirth], TM1.[DefaultA4Printer], TM1.[DefaultLabelPrinter], TM1.[UserEmailAddress], TM1.[PractitionerQualifications1], TM1.[PractitionerQualifications2], TM1.[UserABN], TM1.[UserBankBSB], TM1.[UserBankBranch], TM1.[UserBankAccountNumber], TM1.[UserBankAccountName], TM1.[UserUseBusinessABN], TM1.[UserUseBusinessBankingDetails], TM1.[UserArgusEmailAddress], TM1.[UserReferralNetAccount], TM1.[WindowsUserLogon], TM1.[UserReferralNetAccountPassword], TM1.[UserArgusPassword], TM1.[UserSMSTemplate], TM1.[UserEmailTemplate], TM1.[AccessLevelID], TM1.[UserTitleGUID] AS UserTitleGUID FROM [Users] TM1 WHERE TM1.[AccessLevelID] = ? ORDER BY TM1.[UserID] ", False)
        If cmUsersSelect6.IDbCommand.Parameters.Count = 0 Then
            cmUsersSelect6.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("AccessLevelID", System.Data.SqlDbType.Int))
        End If
        cmUsersSelect6.SetParameter(0, accessLevelID)
        UsersSelect6 = cmUsersSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return UsersSelect6
    End Function

#Region " Dispose Methods "

    ''' <summary>
    ''' The nested Try/Finally blocks make the connection close and the data store disposal run even
    ''' when an earlier step throws; that exception still reaches the caller afterwards.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Make sure we are not running already
        If m_Disposed Then Return
        ' The flag is set before any cleanup, so a failure part-way through is not retried by a
        ' second Dispose call.
        m_Disposed = True  ' Allow ourselves to run only once

        Try
            If UsersSelect6 IsNot Nothing Then UsersSelect6.Close()
        Finally

            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Same as Dispose; after it, the instance can be reused by calling any Open method.
    ''' </summary>
    Public Sub Close()
        Dispose()
    End Sub

    'Cleanup files
    Protected Sub Cleanup()
        ' dsDefault is disposed but not set to Nothing, so the next init_reader still calls
        ' Dispose, which returns early because m_Disposed is True.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Runs inside init_reader after the previous teardown, resetting state for the reader about to
    ''' be opened.
    ''' </summary>
    Private Sub Initialize()
        ' Here we put any one time startup code

        m_Disposed = False  ' We have just been started
        scmdbuf = ""        ' set up your sub buffer for SQL building or what ever

    End Sub

#End Region
End Class
End Namespace
