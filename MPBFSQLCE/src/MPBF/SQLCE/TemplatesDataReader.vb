' Reads rows of the Templates table through the Deklarit data layer over SQL Server Compact,
' returning all templates, one by TemplateID, or those for a ContactTypeID, each ordered by
' TemplateID. Each Open method first rebuilds the DataStore via init_reader, then gets a
' connection, builds the command and returns a live IDataReader that this instance still holds.
' Opening again disposes the earlier reader, connection and store, so one instance serves one
' reader at a time. Callers end with Close or Dispose, which releases the reader, connection and
' DataStore.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports vellaLix.MPBF.DataSourceExceptions
Imports vellaLix.MPBF
Imports vellaLix.MPBF.Objects
Imports vellaLix.Framework
Imports vellaLix.Framework.Web.UI
Imports System.Security.Principal


Namespace MPBF.SQLCE
Public Class TemplatesDataReader
    Implements IDisposable

    Private scmdbuf As String
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmTemplatesSelect6 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' Reader handed to the caller; kept here so Dispose can close it.
    ''' </summary>
    Private TemplatesSelect6 As System.Data.IDataReader

    Private Sub init_reader()
        ' A second Open on the same instance first releases the previous resources, so a reader
        ' returned earlier is closed at this point.
        If dsDefault IsNot Nothing Then Dispose()

        Initialize()

        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False

    End Sub

    Public Function Open() As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmTemplatesSelect6 = connDefault.GetNewCommand("SELECT TM1.[TemplateID], TM1.[DefaultTemplate], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[TemplateText], TM1.[ContactTypeID] FROM [Templates] TM1 ORDER BY TM1.[TemplateID] ", False)
        ' CloseConnection makes closing the reader also close its connection.
        TemplatesSelect6 = cmTemplatesSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return TemplatesSelect6
    End Function

    Public Function OpenByTemplateID(ByVal templateID As Integer) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmTemplatesSelect6 = connDefault.GetNewCommand("SELECT TM1.[TemplateID], TM1.[DefaultTemplate], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[TemplateText], TM1.[ContactTypeID] FROM [Templates] TM1 WHERE TM1.[TemplateID] = ? ORDER BY TM1.[TemplateID] ", False)
        ' The single "?" placeholder is positional, so exactly one parameter is added, and only
        ' when the command has none yet, letting SetParameter(0) fill it.
        If cmTemplatesSelect6.IDbCommand.Parameters.Count = 0 Then
            cmTemplatesSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("TemplateID", System.Data.SqlDbType.Int))
        End If
        cmTemplatesSelect6.SetParameter(0, templateID)
        TemplatesSelect6 = cmTemplatesSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return TemplatesSelect6
    End Function

    Public Function OpenByContactTypeID(ByVal contactTypeID As Integer) As System.Data.IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmTemplatesSelect6 = connDefault.GetNewCommand("SELECT TM1.[TemplateID], TM1.[DefaultTemplate], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[TemplateText], TM1.[ContactTypeID] FROM [Templates] TM1 WHERE TM1.[ContactTypeID] = ? ORDER BY TM1.[TemplateID] ", False)
        If cmTemplatesSelect6.IDbCommand.Parameters.Count = 0 Then
            cmTemplatesSelect6.IDbCommand.Parameters.Add(New SqlCeParameter("ContactTypeID", System.Data.SqlDbType.Int))
        End If
        cmTemplatesSelect6.SetParameter(0, contactTypeID)
        TemplatesSelect6 = cmTemplatesSelect6.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return TemplatesSelect6
    End Function


#Region "IDisposable Support"

    'Clean up
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before releasing anything, so a repeated Dispose or Close does nothing.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If TemplatesSelect6 IsNot Nothing Then TemplatesSelect6.Close()
            Finally
                ' Nested Finally blocks ensure the connection close and the DataStore cleanup
                ' still run if closing the reader throws.
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Alias for Dispose, matching the reader-style Close call.
    ''' </summary>
    Public Sub Close()
        Me.Dispose()
    End Sub

    Protected Sub Cleanup()

        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub

#End Region


    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub
End Class
End Namespace
