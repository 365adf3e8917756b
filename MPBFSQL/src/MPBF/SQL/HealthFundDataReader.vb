' Opens forward-only readers over the HealthFund table, returning either all rows or the rows
' matching one GUID, ordered by GUID. Each open call first tears down the reader, connection and
' data store from any earlier call, then builds a fresh data store from the configured connection
' string. One reader is live per instance, and callers release it through Close or Dispose.
Imports System.Data
Imports DKLT = MPBF.Entities
Imports DKLB = MPBF.BusinessLogicLayer
Imports Deklarit.Data
Imports Deklarit.Data.Extensions
Imports vellaLix.MPBF.Validation
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports System.Web


Namespace MPBF.SQL
    Public Class HealthFundDataReader
	Implements IDisposable

#Region "Member Variables"
    Private scmdbuf As String

    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmHealthFundSelect5 As ReadWriteCommand
    Private HealthFundSelect5 As IDataReader
#End Region
	
#Region "Constructors"
	Public Sub New()
		MyBase.New()
	End Sub
#End Region

#Region "Reader Methods"
    Private Sub init_reader()
        ' A prior open leaves dsDefault set, so its reader and connection are released before new
        ' ones replace them.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Re-arms Dispose, which otherwise stays a no-op after the first teardown.
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        cmHealthFundSelect5 = connDefault.GetCommand("SELECT TM1.[HealthFundGUID], TM1.[HealthFund] FROM [HealthFund] TM1 WITH (NOLOCK) ORDER BY TM1.[HealthFundGUID] ", False)

        ' CloseConnection ties the connection to the reader, so closing the reader alone also
        ' closes the connection.
        HealthFundSelect5 = cmHealthFundSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return HealthFundSelect5
    End Function

    Public Function OpenByHealthFundGUID(ByVal healthFundGUID As Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        cmHealthFundSelect5 = connDefault.GetCommand("SELECT TM1.[HealthFundGUID], TM1.[HealthFund] FROM [HealthFund] TM1 WITH (NOLOCK) WHERE TM1.[HealthFundGUID] = @HealthFundGUID ORDER BY TM1.[HealthFundGUID] ", False)

        ' The parameter is added only when the command has none, so SetParameterGuid can address
        ' it at index 0 without a duplicate.
        If cmHealthFundSelect5.IDbCommand.Parameters.Count = 0 Then cmHealthFundSelect5.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@HealthFundGUID", DbType.[Guid]))
        cmHealthFundSelect5.SetParameterGuid(0, healthFundGUID)

        HealthFundSelect5 = cmHealthFundSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return HealthFundSelect5
    End Function
#End Region

#Region "Dispose"
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not (m_Disposed) Then
            ' Set before any cleanup so a second call cannot run the teardown again.
            m_Disposed = True
            Try
                If Me.HealthFundSelect5 IsNot Nothing Then Me.HealthFundSelect5.Close()
            Finally
                ' Nested Finally blocks still close the connection and dispose the store if an
                ' earlier close throws.
                Try
                    If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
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
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

#End Region

End Class

End Namespace
