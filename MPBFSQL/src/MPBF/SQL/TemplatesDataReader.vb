' Opens forward-only readers over the Templates table: all rows, rows with one TemplateID, or rows
' with one ContactTypeID, each ordered by TemplateID. Each Open method first releases any earlier
' reader, connection and store, then builds a new DataStore from the configured connection string,
' gets a connection and command, and returns the executed reader. The caller reads the rows, then
' calls Close or Dispose, which close the reader, then the connection, then the store. The fields
' hold only the latest reader, so a new Open call ends the previous one.
Option Explicit On
Option Strict On

Imports System
Imports System.Data
Imports System.Configuration
Imports Deklarit.Data
Namespace MPBF.SQL

Public Class TemplatesDataReader
Implements IDisposable

#Region " Private Members "

  Private scmdbuf As String
  Private m_Disposed As Boolean
  Private dsDefault As Deklarit.Data.DataStore
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmTemplatesSelect6 As Deklarit.Data.ReadWriteCommand
  ''' <summary>
  ''' Kept after it is returned so that Dispose can close it even if the caller does not.
  ''' </summary>
  Private TemplatesSelect6 As IDataReader

#End Region

#Region " Ctor "

  Public Sub New()
  End Sub

#End Region

#Region " Methods "

  Private Sub init_reader()
    ' Reopening on the same instance closes the earlier reader and connection before their fields
    ' are overwritten.
    If dsDefault IsNot Nothing Then Dispose()
    Initialize()
    dsDefault = New Deklarit.Data.DataStore( _
              New SqlServer2005Handler(), _
              "System.Data.SqlClient", _
              Configuration.ConnectionString, _
              DeklaritTransaction.TransactionSlotName)
    m_Disposed = False
  End Sub

  Public Function Open() As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection()

    cmTemplatesSelect6 = connDefault.GetCommand("SELECT TM1.[TemplateID], " & _
              "TM1.[DefaultTemplate], " & _
              "TM1.[TemplateName], " & _
              "TM1.[MessageSubjectLine], " & _
              "TM1.[TemplateText], " & _
              "TM1.[ContactTypeID] " & _
              "FROM [Templates] TM1 WITH (NOLOCK) " & _
              "ORDER BY TM1.[TemplateID] ", _
        False)

    ' With CloseConnection, closing the returned reader also closes its connection; the DataStore
    ' itself is released only through Dispose or Close.
    TemplatesSelect6 = cmTemplatesSelect6.ExecuteReader(CommandBehavior.CloseConnection)

    Return TemplatesSelect6
  End Function

  Public Function OpenByTemplateID(ByVal templateID As Integer) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection()

    cmTemplatesSelect6 = connDefault.GetCommand("SELECT TM1.[TemplateID], " & _
              "TM1.[DefaultTemplate], " & _
              "TM1.[TemplateName], " & _
              "TM1.[MessageSubjectLine], " & _
              "TM1.[TemplateText], " & _
              "TM1.[ContactTypeID] " & _
              "FROM [Templates] TM1 WITH (NOLOCK) " & _
              "WHERE TM1.[TemplateID] = @TemplateID " & _
              "ORDER BY TM1.[TemplateID] ", _
        False)

    ' The parameter is added only when the command has none yet, so it is never added twice, and
    ' SetParameter(0, ...) fills that first slot.
    If cmTemplatesSelect6.IDbCommand.Parameters.Count = 0 Then _
        cmTemplatesSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@TemplateID", DbType.Int32))
    cmTemplatesSelect6.SetParameter(0, templateID)

    TemplatesSelect6 = cmTemplatesSelect6.ExecuteReader(CommandBehavior.CloseConnection)

    Return TemplatesSelect6
  End Function

  Public Function OpenByContactTypeID(ByVal contactTypeID As Integer) As IDataReader
    init_reader()
    connDefault = dsDefault.GetReadWriteConnection()

    cmTemplatesSelect6 = connDefault.GetCommand("SELECT TM1.[TemplateID], " & _
              "TM1.[DefaultTemplate], " & _
              "TM1.[TemplateName], " & _
              "TM1.[MessageSubjectLine], " & _
              "TM1.[TemplateText], " & _
              "TM1.[ContactTypeID] " & _
              "FROM [Templates] TM1 WITH (NOLOCK) " & _
              "WHERE TM1.[ContactTypeID] = @ContactTypeID " & _
              "ORDER BY TM1.[TemplateID] ", _
        False)

    If cmTemplatesSelect6.IDbCommand.Parameters.Count = 0 Then _
        cmTemplatesSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ContactTypeID", DbType.Int32))
    cmTemplatesSelect6.SetParameter(0, contactTypeID)


    TemplatesSelect6 = cmTemplatesSelect6.ExecuteReader(CommandBehavior.CloseConnection)

    Return TemplatesSelect6
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Repeated Dispose or Close calls do nothing after the first.
    If m_Disposed Then Return
    m_Disposed = True
    ' The nested Try/Finally blocks make the connection close and Cleanup still run if closing the
    ' reader throws.
    Try
      If TemplatesSelect6 IsNot Nothing Then TemplatesSelect6.Close()
    Finally
      Try
        If connDefault IsNot Nothing Then connDefault.Close()
      Finally
        Cleanup()
      End Try
    End Try
  End Sub

  ''' <summary>
  ''' Same effect as Dispose, for callers that prefer reader-style naming.
  ''' </summary>
  Public Overloads Sub Close()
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
