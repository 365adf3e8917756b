' Opens forward-only readers over the TemplateVariables table in a SQL Server Compact database,
' returning either every row or the rows matching one TemplateVariableID, ordered by ID. Each open
' method first resets state through init_reader, then takes a connection from a new DataStore and
' runs its query. The caller reads the returned reader, then calls Close or Dispose to release the
' reader, the connection and the store.
Imports Deklarit.Data
Imports Deklarit.Data.SqlCe
Imports System.Data.SqlServerCe

Imports DeklaritSqlCe

Imports Deklarit.EnterpriseLibrary.Security
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Configuration
Imports Deklarit
Imports vellaLix.MPBF.SQLCE
Namespace MPBF.SQLCE
Public Class TemplateVariablesDataReader
    Implements IDisposable

    Dim scmdbuf As String

    Private m_Disposed As Boolean
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmTemplateVariablesSelect5 As ReadWriteCommand
    Private TemplateVariablesSelect5 As IDataReader

    Private Sub init_reader()
        ' A store left from an earlier open goes through Dispose before a new one is built.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
    '''<Summary> 
    ''' Gets the Data of type IDataReader
    '''</Summary> 
    Public Overloads Function Open() As IDataReader
        init_reader()
        '-----------------------------------------------
        connDefault = dsDefault.GetReadWriteConnection()
        cmTemplateVariablesSelect5 = connDefault.GetNewCommand("SELECT TM1.[TemplateVariableID], TM1.[TemplateVariable], TM1.[DatabaseField] FROM [TemplateVariables] TM1 ORDER BY TM1.[TemplateVariableID] ", False)
        ' CloseConnection is requested so that closing the returned reader also closes its
        ' connection.
        TemplateVariablesSelect5 = cmTemplateVariablesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return TemplateVariablesSelect5
    End Function
    '''<Summary> 
    ''' Gets the Data of type IDataReader
    '''</Summary> 
    Public Overloads Function OpenByTemplateVariableID(ByVal templateVariableID As Int32) As IDataReader
        init_reader()
        '-----------------------------------------------
        connDefault = dsDefault.GetReadWriteConnection()
        cmTemplateVariablesSelect5 = connDefault.GetNewCommand("SELECT TM1.[TemplateVariableID], TM1.[TemplateVariable], TM1.[DatabaseField] FROM [TemplateVariables] TM1 WHERE TM1.[TemplateVariableID] = ? ORDER BY TM1.[TemplateVariableID] ", False)
        ' The parameter is added only when the command has none, so it cannot be added twice; it
        ' binds to the single ? placeholder.
        If cmTemplateVariablesSelect5.IDbCommand.Parameters.Count = 0 Then
            cmTemplateVariablesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateVariableID", SqlDbType.Int))
        End If
        ' Index 0 is that parameter, so an ID of 7 yields only rows whose TemplateVariableID is 7.
        cmTemplateVariablesSelect5.SetParameter(0, templateVariableID)
        TemplateVariablesSelect5 = cmTemplateVariablesSelect5.ExecuteReader(CommandBehavior.CloseConnection)
        Return TemplateVariablesSelect5
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls return at once.
        If m_Disposed Then Return
        m_Disposed = True

        ' The nested Finally blocks let the connection close and Cleanup still run if closing the
        ' reader throws.
        Try
            If TemplateVariablesSelect5 IsNot Nothing Then TemplateVariablesSelect5.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try
    End Sub

    Public Sub Close()
        ' Close goes through the same Dispose path.
        Dispose()
    End Sub

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        '-----------------------------------------------
        scmdbuf = ""
    End Sub


End Class
End Namespace
