' Opens forward-only readers over the Countries table in a SQL Server Compact database, returning
' either all rows or only the row with a given CountryID, ordered by CountryID. Each Open call
' first runs init_reader, which tears down any earlier store, connection and reader before
' building a new DataStore from the configured connection string. It then gets a connection and
' executes a command whose reader closes that connection when the reader is closed. Dispose closes
' the reader, then the connection, then disposes the store, with each step in a Finally so later
' steps still run if an earlier one throws.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE

Public Class CountriesDataReader
    Implements IDisposable

    Private scmdbuf As String


    'Store Definition 
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    'Command Definition 
    Private cmCountriesSelect5 As ReadWriteCommand
    Private CountriesSelect5 As IDataReader

    Public Function Open() As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        'Initialize cmCountriesSelect5
        cmCountriesSelect5 = connDefault.GetNewCommand("SELECT TM1.[CountryID], TM1.[Country], TM1.[CountryCode] FROM [Countries] TM1 ORDER BY TM1.[CountryID] ",False)

        'Execute reader for cmCountriesSelect5
        CountriesSelect5 = cmCountriesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return CountriesSelect5
    End Function

    Private Sub init_reader()
        ' Because of this, calling Open again on the same instance closes the reader returned by
        ' the previous call.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub


    Public Function OpenByCountryID(ByVal countryID As Int32) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        'Initialize cmCountriesSelect5
        cmCountriesSelect5 = connDefault.GetNewCommand("SELECT TM1.[CountryID], TM1.[Country], TM1.[CountryCode] FROM [Countries] TM1 WHERE TM1.[CountryID] = ? ORDER BY TM1.[CountryID] ",False)

        'Add Parameters to the Parameters collection of cmCountriesSelect5.
        If cmCountriesSelect5.IDbCommand.Parameters.Count = 0 Then
            ' The ? placeholder is positional, so this single parameter at index 0 receives
            ' countryID below.
            cmCountriesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("CountryID", SqlDbType.Int))
        End If

        cmCountriesSelect5.SetParameter(0, countryID)

        'Execute reader for cmCountriesSelect5
        CountriesSelect5 = cmCountriesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return CountriesSelect5
    End Function


    Public Sub Dispose() Implements IDisposable.Dispose
        ' This guard makes repeated Dispose or Close calls do nothing until init_reader clears
        ' m_Disposed again.
        If m_Disposed Then Return

        m_Disposed = True


        Try
            If CountriesSelect5 IsNot Nothing Then CountriesSelect5.Close()
        Finally

            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try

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
