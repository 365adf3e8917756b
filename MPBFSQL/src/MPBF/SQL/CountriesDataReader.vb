' Opens forward-only readers over the Countries table, returning either all rows or the row for
' one CountryID, ordered by CountryID. Each Open call first releases any earlier reader,
' connection and data store, then builds a new DataStore from the configured connection string.
' The reader runs with CommandBehavior.CloseConnection, so closing it also closes its connection.
' Dispose and Close release the reader, the connection and the store in that order.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports Microsoft.VisualBasic


Namespace MPBF.SQL
    Public Class CountriesDataReader
        Implements IDisposable

        Private scmdbuf As String

        Private m_Disposed As Boolean

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection

        Private cmCountriesSelect5 As ReadWriteCommand
        Private CountriesSelect5 As IDataReader


        Private Sub init_reader()
            ' Releases anything left by an earlier Open. Initialize then clears m_Disposed so the
            ' next Dispose does its work again.
            Dispose()
            Initialize()
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmCountriesSelect5 = connDefault.GetCommand("SELECT TM1.[CountryID], TM1.[Country], TM1.[CountryCode] FROM [Countries] TM1 WITH (NOLOCK) ORDER BY TM1.[CountryID] ", False)
            CountriesSelect5 = cmCountriesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return CountriesSelect5
        End Function

        Public Function OpenByCountryID(ByVal countryID As Integer) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection
            cmCountriesSelect5 = connDefault.GetCommand("SELECT TM1.[CountryID], TM1.[Country], TM1.[CountryCode] FROM [Countries] TM1 WITH (NOLOCK) WHERE TM1.[CountryID] = @CountryID ORDER BY TM1.[CountryID] ", False)
            ' Adds @CountryID only when the command has no parameters yet, so an existing
            ' parameter is not duplicated. SetParameter(0, ...) relies on it sitting at index 0.
            If cmCountriesSelect5.IDbCommand.Parameters.Count = 0 Then
                cmCountriesSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@CountryID", System.Data.DbType.Int32))
            End If
            cmCountriesSelect5.SetParameter(0, countryID)
            CountriesSelect5 = cmCountriesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
            Return CountriesSelect5
        End Function


        Public Overloads Sub Dispose() Implements IDisposable.Dispose
            If Not m_Disposed Then
                ' The flag is set before closing, so a repeated call does nothing.
                m_Disposed = True
                Try
                    If CountriesSelect5 IsNot Nothing Then
                        CountriesSelect5.Close()
                    End If
                Finally
                    ' The nested Finally blocks mean the connection and the store are still
                    ' released if closing the reader throws.
                    Try
                        If connDefault IsNot Nothing Then
                            connDefault.Close()
                        End If
                    Finally
                        Cleanup()
                    End Try
                End Try
            End If
        End Sub

        Public Sub Close()
            Dispose()
        End Sub

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then
                dsDefault.Dispose()
            End If
        End Sub

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class

End Namespace
