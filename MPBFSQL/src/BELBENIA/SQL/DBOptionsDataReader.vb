Option Strict Off
Imports vellaLix.BELBENIA
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
''' <summary>
''' Each instance holds one reader at a time; each Open call releases the earlier one first, and
''' Dispose releases the latest when the returned reader is no longer needed.
''' </summary>
Public Class DBOptionsDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean

    'declare data store
    Private dsDefault As Deklarit.Data.DataStore

    'declare connection
    Private connDefault As Deklarit.Data.ReadWriteConnection

    'declare command
    Private cmDBOptionsSelect6 As Deklarit.Data.ReadWriteCommand

    'declare data reader
    Private DBOptionsSelect6 As IDataReader

    Public Sub New()
        MyBase.New()
    End Sub


    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        'm_Disposed is only set to false when the DataReader object HAS been created/opened and can be disposed.
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader

        'set up datareader object
        init_reader()

        'set up connection to data store
        connDefault = dsDefault.GetReadWriteConnection

        'set up command for data store connection
        cmDBOptionsSelect6 = connDefault.GetCommand("SELECT " + _
            "TM1.[DBOptionID], " + _
            "TM1.[DBOption], " + _
            "TM1.[DBOptionValue] " + _
            "FROM [DBOptions] TM1 WITH (NOLOCK) " + _
            "ORDER BY TM1.[DBOptionID] " _
            , False)

        'execute command and assign to data reader
        DBOptionsSelect6 = cmDBOptionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        ' CloseConnection makes closing the reader also close its connection, but only Dispose
        ' releases the data store.
        Return DBOptionsSelect6
    End Function

    Public Function OpenByDBOptionID(ByVal dBOptionID As Integer) As IDataReader

        'set up datareader object
        init_reader()

        'set up connection to data store
        connDefault = dsDefault.GetReadWriteConnection

        'set up command for data store connection
        cmDBOptionsSelect6 = connDefault.GetCommand("SELECT " + _
            "TM1.[DBOptionID], " + _
            "TM1.[DBOption], " + _
            "TM1.[DBOptionValue] " + _
            "FROM [DBOptions] TM1 WITH (NOLOCK) " + _
            "WHERE TM1.[DBOptionID] = @DBOptionID " + _
            "ORDER BY TM1.[DBOptionID] " _
            , False)

        'set parameters for command
        If (cmDBOptionsSelect6.IDbCommand.Parameters.Count = 0) Then
            cmDBOptionsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOptionID", DbType.Int32))
        End If

        cmDBOptionsSelect6.SetParameter(0, dBOptionID)

        'execute command and assign to data reader
        DBOptionsSelect6 = cmDBOptionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        Return DBOptionsSelect6
    End Function

    Public Function OpenByDBOption(ByVal dBOption As String) As IDataReader

        'set up datareader object
        init_reader()

        'set up connection to data store
        connDefault = dsDefault.GetReadWriteConnection

        'set up command for data store connection
        cmDBOptionsSelect6 = connDefault.GetCommand("SELECT " + _
            "TM1.[DBOptionID], " + _
            "TM1.[DBOption], " + _
            "TM1.[DBOptionValue] " + _
            "FROM [DBOptions] TM1 WITH (NOLOCK) " + _
            "WHERE TM1.[DBOption] = @DBOption " + _
            "ORDER BY TM1.[DBOptionID] " _
            , False)

        'set parameters for command
        If (cmDBOptionsSelect6.IDbCommand.Parameters.Count = 0) Then
            ' The value is sent as a varchar of up to 50 characters.
            cmDBOptionsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@DBOption", DbType.AnsiString, 50))
        End If

        ' Trailing spaces are removed, so "Theme  " matches "Theme".
        cmDBOptionsSelect6.SetParameter(0, StringUtil.ObjectStringRightTrim(dBOption))

        'execute command and assign to data reader
        DBOptionsSelect6 = cmDBOptionsSelect6.ExecuteReader(CommandBehavior.CloseConnection)

        Return DBOptionsSelect6
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True                             ' mark this as being disposed to prevent being disposed more than once

            ' The nested Finally blocks still close the connection and dispose the data store if
            ' closing the reader throws.
            Try
                If DBOptionsSelect6 IsNot Nothing Then DBOptionsSelect6.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close() ' close the connection
                Finally
                    Cleanup()                                 ' perform whatever cleanup to release any resources I obtained when I created this data reader
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
End Class

End Namespace
