' Opens forward-only readers over the Postcode table in a SQL Server Compact store, returning all
' rows or rows filtered by GUID or by state id, each ordered by PostcodeGUID. Each Open call first
' releases any earlier reader, connection and store not yet disposed. It then builds a fresh
' DataStore, takes its connection and runs the query. The instance tracks only the latest reader,
' which Dispose or Close releases together with its connection and store.
Option Explicit On
Option Strict Off

Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports DeKlarit.Data
Imports vellaLix.MPBF.SQLCE
Imports vellaLix.MPBF


Namespace MPBF.SQLCE
Public Class PostcodeDataReader
    Implements IDisposable

    Private scmdbuf As String

    Private m_Disposed As Boolean

    Private Sub init_reader()
        ' Reopening discards the previous reader, so a caller still holding an earlier reader
        ' loses it.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New DeKlarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection 
    Dim cmPostcodeSelect5 As ReadWriteCommand
    Dim PostcodeSelect5 As IDataReader

    Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmPostcodeSelect5 = connDefault.GetNewCommand("SELECT TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID] FROM [Postcode] TM1 ORDER BY TM1.[PostcodeGUID] ", False)
        ' CloseConnection makes closing the returned reader also close its connection.
        PostcodeSelect5 = cmPostcodeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return (PostcodeSelect5)
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As Guid) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmPostcodeSelect5 = connDefault.GetNewCommand("SELECT TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID] FROM [Postcode] TM1 WHERE TM1.[PostcodeGUID] = ? ORDER BY TM1.[PostcodeGUID] ", False)
        ' The parameter is added only when the fresh command has none; the GUID is then bound at
        ' index 0, matching the single placeholder.
        If CType(cmPostcodeSelect5, DeKlarit.Data.Command).IDbCommand.Parameters.Count = 0 Then
            CType(cmPostcodeSelect5, DeKlarit.Data.Command).IDbCommand.Parameters.Add(New SqlCeParameter("PostcodeGUID", System.Data.SqlDbType.UniqueIdentifier))
        End If
        CType(cmPostcodeSelect5, DeKlarit.Data.Command).SetParameterGuid(0, postcodeGUID)
        PostcodeSelect5 = cmPostcodeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return (PostcodeSelect5)
    End Function

    Public Function OpenByStateID(ByVal stateID As Integer) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmPostcodeSelect5 = connDefault.GetNewCommand("SELECT TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID] FROM [Postcode] TM1 WHERE TM1.[StateID] = ? ORDER BY TM1.[PostcodeGUID] ", False)
        If CType(cmPostcodeSelect5, DeKlarit.Data.Command).IDbCommand.Parameters.Count = 0 Then
            CType(cmPostcodeSelect5, DeKlarit.Data.Command).IDbCommand.Parameters.Add(New SqlCeParameter("StateID", System.Data.SqlDbType.Int))
        End If
        ' The state id is bound at index 0 to the Int parameter.
        CType(cmPostcodeSelect5, DeKlarit.Data.Command).SetParameter(0, stateID)
        PostcodeSelect5 = cmPostcodeSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return (PostcodeSelect5)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls no-ops. The nested Finally blocks still
        ' close the connection if the reader's Close throws, and still dispose the store if the
        ' connection's Close throws.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If PostcodeSelect5 IsNot Nothing Then PostcodeSelect5.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then CType(connDefault, DeKlarit.Data.Connection).Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub


    ''' <summary>
    ''' dsDefault stays set after disposal, so the next Open calls Dispose, which is skipped because
    ''' the flag is already true.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub


    ''' <summary>
    ''' Clears the disposed flag so that Dispose runs again for the newly opened reader.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub


End Class
End Namespace
