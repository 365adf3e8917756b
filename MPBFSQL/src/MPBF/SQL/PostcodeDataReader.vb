' Hands out forward-only readers over the Postcode table: all rows, the rows for one PostcodeGUID,
' or the rows for one StateID, each ordered by PostcodeGUID. Each Open method first calls
' init_reader, which disposes any earlier store and builds a fresh DataStore from
' Configuration.ConnectionString. Dispose or Close then closes the reader, the connection and the
' store, in that order.
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class PostcodeDataReader
    Implements IDisposable
    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmPostcodeSelect6 As ReadWriteCommand
    Private PostcodeSelect6 As IDataReader

#Region "Constructor & Destructor"
    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub init_reader()
        ' Opening again on the same instance first closes the reader returned by the previous
        ' Open, so callers must be finished with it.
        If dsDefault IsNot Nothing Then Dispose()
        Call Initialize()

        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        '-- Make sure this is all set right.
        m_Disposed = False
    End Sub

#End Region


#Region "Properties"
#End Region


#Region "Public Methods"
    Public Function Open() As IDataReader
        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection
        cmPostcodeSelect6 = connDefault.GetCommand("SELECT TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID] FROM [Postcode] TM1 WITH (NOLOCK) ORDER BY TM1.[PostcodeGUID] ", False)

        ' CloseConnection ties the connection to the reader, so closing the returned reader also
        ' closes the connection.
        PostcodeSelect6 = cmPostcodeSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return PostcodeSelect6
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As IDataReader
        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection
        cmPostcodeSelect6 = connDefault.GetCommand("SELECT TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID] FROM [Postcode] TM1 WITH (NOLOCK) WHERE TM1.[PostcodeGUID] = @PostcodeGUID ORDER BY TM1.[PostcodeGUID] ", False)

        ' The guard adds @PostcodeGUID only when the command has no parameters, and the value is
        ' then set by index 0.
        If cmPostcodeSelect6.IDbCommand.Parameters.Count = 0 Then cmPostcodeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))

        cmPostcodeSelect6.SetParameterGuid(0, postcodeGUID)

        PostcodeSelect6 = cmPostcodeSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return PostcodeSelect6
    End Function

    Public Function OpenByStateID(ByVal stateID As Integer) As IDataReader
        Call init_reader()

        connDefault = dsDefault.GetReadWriteConnection
        cmPostcodeSelect6 = connDefault.GetCommand("SELECT TM1.[PostcodeGUID], TM1.[Suburb], TM1.[Postcode], TM1.[StateID] FROM [Postcode] TM1 WITH (NOLOCK) WHERE TM1.[StateID] = @StateID ORDER BY TM1.[PostcodeGUID] ", False)

        If cmPostcodeSelect6.IDbCommand.Parameters.Count = 0 Then cmPostcodeSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StateID", DbType.Int32))

        ' As in OpenByPostcodeGUID, the value goes into parameter 0, so @StateID must be that
        ' index.
        cmPostcodeSelect6.SetParameter(0, stateID)

        PostcodeSelect6 = cmPostcodeSelect6.ExecuteReader(CommandBehavior.CloseConnection)
        Return PostcodeSelect6
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls do nothing until init_reader resets it.
        If Not m_Disposed Then
            m_Disposed = True

            ' The nested Finally blocks still close the connection and dispose the store if
            ' closing the reader throws.
            Try
                If PostcodeSelect6 IsNot Nothing Then PostcodeSelect6.Close()

            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()

                Finally
                    Call Cleanup()
                End Try
            End Try

        End If
    End Sub

    Public Sub Close()
        Call Dispose()
    End Sub
#End Region


#Region "Protected Methods"
    ''' <summary>
    ''' dsDefault is not cleared here, so a later init_reader still calls Dispose, which returns at
    ''' once because m_Disposed is then true.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region


#Region "Private Methods"
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
#End Region
End Class
End Namespace
