Imports Deklarit.Data
Imports vellaLix.MPBF
Imports System.Data.SqlServerCe


Namespace MPBF.SQLCE

  ''' <summary>
  ''' Opens one forward-only reader at a time over PractitionerTypes, ordered by PractitionerTypeID;
  ''' Close or Dispose releases the reader, the connection and the data store.
  ''' </summary>
  Public Class PractitionerTypesDataReader
    Implements System.IDisposable
    Private scmdbuf As String
    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    Private cmPractitionerTypesSelect5 As ReadWriteCommand
    Private PractitionerTypesSelect5 As IDataReader

    Public Sub New()

    End Sub

    Private Sub init_reader()
      If dsDefault IsNot Nothing Then Dispose()
      Initialize()
      ' Each open builds a new data store and clears the disposed flag, so a later Dispose
      ' releases this reader's resources.
      dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
      m_Disposed = False
    End Sub

    Public Function Open() As IDataReader

      init_reader()

      ' We're going to re-use connections, so that's why we're doing them once and for all in Open();
      ' Otherwise there may be timeouts for long running selects with many rows. For DataReaders, the rows
      ' are only brought up from the database as needed.
      connDefault = dsDefault.GetReadWriteConnection

      cmPractitionerTypesSelect5 = connDefault.GetNewCommand("SELECT TM1.[PractitionerTypeID], TM1.[PractitionerType] FROM [PractitionerTypes] TM1 ORDER BY TM1.[PractitionerTypeID] ", False)
      ' CloseConnection makes closing the reader close the connection as well.
      PractitionerTypesSelect5 = cmPractitionerTypesSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
      Return PractitionerTypesSelect5

    End Function
    Public Function OpenByPractitionerTypeID( _
    ByVal practitionerTypeID As Integer _
    ) As IDataReader

      init_reader()
      ' We're going to re-use connections, so that's why we're doing them once and for all in Open();
      ' Otherwise there may be timeouts for long running selects with many rows. For DataReaders, the rows
      ' are only brought up from the database as needed.
      connDefault = dsDefault.GetReadWriteConnection

      cmPractitionerTypesSelect5 = connDefault.GetNewCommand("SELECT TM1.[PractitionerTypeID], TM1.[PractitionerType] FROM [PractitionerTypes] TM1 WHERE TM1.[PractitionerTypeID] = ? ORDER BY TM1.[PractitionerTypeID] ", False)
      ' The query has one positional placeholder, so the parameter is added only when the command
      ' has none, leaving slot 0 to fill.
      If cmPractitionerTypesSelect5.IDbCommand.Parameters.Count = 0 Then
        cmPractitionerTypesSelect5.IDbCommand.Parameters.Add(New SqlCeParameter("PractitionerTypeID", SqlDbType.Int))
      End If
      cmPractitionerTypesSelect5.SetParameter(0, practitionerTypeID)
      PractitionerTypesSelect5 = cmPractitionerTypesSelect5.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
      Return PractitionerTypesSelect5
    End Function


#Region "IDisposable Members"
    Public Sub Dispose() Implements System.IDisposable.Dispose
      If Not (m_Disposed) Then
        ' The flag is set before closing, so repeated calls skip the work.
        m_Disposed = True
        Try
          If PractitionerTypesSelect5 IsNot Nothing Then PractitionerTypesSelect5.Close()
        Finally
          ' Nested Finally blocks still close the connection and dispose the data store if closing
          ' the reader throws.
          Try
            If connDefault IsNot Nothing Then connDefault.Close()
          Finally
            Cleanup()

          End Try
        End Try
      End If
    End Sub
#End Region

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
