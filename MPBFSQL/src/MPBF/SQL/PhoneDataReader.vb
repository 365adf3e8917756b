Imports vellaLix.MPBF.Data
Imports DeklaritDataIDbmsHandler = Deklarit.Data.IDbmsHandler
Imports DeklaritDataSqlServer2005Handler = Deklarit.Data.SqlServer2005Handler
Imports Deklarit.Data
Imports vellaLix.MPBF.exException

Namespace MPBF.SQL
''' <summary>
''' Each instance holds at most one open reader, returned by one of the Open methods. The caller
''' must end it through Close or Dispose to release the connection.
''' </summary>
Public Class PhoneDataReader
    Implements IDisposable
    'This class is a 
    'SQL Server DataReader 
    'Do not make any modifications to this class
    'Any changes made to this class will be losts if 
    'the automated build process is re-executed
    Private scmdbuf As String

#Region "Class Variables"
    Private m_Disposed As Boolean
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmPhoneSelect7 As Deklarit.Data.ReadWriteCommand
    Private PhoneSelect7 As IDataReader
#End Region

    'Initialize new instance of the reader
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' The data store is built with the SQL Server handler and the System.Data.SqlClient
        ' provider, using Configuration.ConnectionString and the DeklaritTransaction slot name.
        dsDefault = New Deklarit.Data.DataStore(New DeklaritDataSqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Reset here so Dispose works again after a reader is reopened on this instance.
        m_Disposed = False
    End Sub

#Region "Query 'default': SELECT [PhoneGUID], [PrimaryPhone], [PhoneNo], [PhoneExtension], [PhoneNotes], [ClientGUID], [PhoneTypeGUID]' from [Phone] ' 'ordered by [PhoneGUID]'"

    ''' <summary>
    ''' Returns all Phone records from the table. Opens and returns a data reader. The 
    ''' reader must be explicitely closed before the application terminates.
    ''' Usage: 
    '''     Dim rdr as IDataReader
    '''     [instance].Open()
    '''     <do some work>
    '''     Finally
    '''     <do some work>
    '''         [instance].Close()
    ''' </summary>
    ''' <returns>Open read-only data reader. The data reader must be closed explicitely.
    ''' If you do not close it and allow it to be finalized, it will consume DBMS resources. If
    ''' the reader fails to open, it throws an exception and has to be disposed by the caller.</returns>
    ''' <remarks>All fields from the Phone table are returned, i.e.:
    ''' <br /><c>PhoneGUID uniqueidentifier
    ''' <br /> PrimaryPhone bit
    ''' <br /> PhoneNo nvarchar(20)
    ''' <br /> PhoneExtension nvarchar(20)
    ''' <br /> PhoneNotes nvarchar(255)
    ''' <br /> ClientGUID uniqueidentifier
    ''' <br /> PhoneTypeGUID uniqueidentifier
    ''' </c>
    ''' <br />Records are ordered in ascending order by [PhoneGUID].</remarks>
    Public Function Open() As IDataReader
        ' Every Open call first releases the previous reader, connection and data store, then
        ' builds new ones.
        init_reader()
        ' The queries read WITH (NOLOCK), so rows from uncommitted SQL Server transactions can be
        ' returned and rows can be skipped or repeated.
        connDefault = dsDefault.GetReadWriteConnection()
        'Create new command
        cmPhoneSelect7 = connDefault.GetCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] " & _
        "FROM [Phone] TM1 WITH (NOLOCK) " & _
        "ORDER BY TM1.[PhoneGUID] ", False)
      ' CommandBehavior.CloseConnection ties the connection to the reader, so closing the reader
      ' also closes the connection. Dispose still closes connDefault afterwards.
      PhoneSelect7 = cmPhoneSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return PhoneSelect7
    End Function

    ''' <summary>
    ''' Returns a record from the [Phone] table if the record matches the combination of 
    ''' primary key values.
    ''' The method initializes ReadOnly database connection and creates new command. If the command execution 
    ''' is successful the method returns SqlDataReader class which can be used to read the selected data.
    ''' The select query is optimized to return the desired records only using Index Seek operation
    ''' <br />Usage: 
    '''     Dim rdr as IDataReader
    '''     [instance].OpenByPhoneGUID(PhoneGUID)
    '''     <do some work>
    '''     Finally
    '''     <do some work>
    '''         [instance].Close()
    ''' </summary>
    ''' <returns>Open read-only data reader. If the reader fails to open, it throws 
    ''' an exception and has to be disposed by the caller.</returns>
    ''' <remarks>All fields from the Phone table are returned, i.e.:
    ''' <br /><c>PhoneGUID uniqueidentifier
    ''' <br /> PrimaryPhone bit
    ''' <br /> PhoneNo nvarchar(20)
    ''' <br /> PhoneExtension nvarchar(20)
    ''' <br /> PhoneNotes nvarchar(255)
    ''' <br /> ClientGUID uniqueidentifier
    ''' <br /> PhoneTypeGUID uniqueidentifier
    ''' </c>
    ''' <br />Records are ordered in ascending order by [PhoneGUID].</remarks>
    Public Function OpenByPhoneGUID(ByVal phoneGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        'Create new command
        cmPhoneSelect7 = connDefault.GetCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] " & _
        "FROM [Phone] TM1 WITH (NOLOCK) " & _
        "WHERE TM1.[PhoneGUID] = @PhoneGUID " & _
        "ORDER BY TM1.[PhoneGUID] ", False)
        ' The parameter is only added when the command has none. SetParameterGuid then always
        ' writes index 0, so the query must keep exactly one parameter.
        If cmPhoneSelect7.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneGUID", DbType.Guid))
        End If
        ' Index 0 is the only parameter in this query.
        cmPhoneSelect7.SetParameterGuid(0, phoneGUID)
      ' When no row matches the Guid, the reader is still returned open with no rows. No exception
      ' is raised.
      PhoneSelect7 = cmPhoneSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return PhoneSelect7
    End Function

    ''' <summary>
    ''' Returns all [Phone] records by [PhoneTypeGUID]
    ''' </summary>
    ''' <param name="phoneTypeGUID">
    ''' </param>
    ''' <returns></returns>
    ''' <remarks>Records are ordered in ascending order by [PhoneGUID].
    ''' <br />Returned columns: <c>PhoneGUID, PrimaryPhone, PhoneNo, PhoneExtension, PhoneNotes, ClientGUID, PhoneTypeGUID</c>.</remarks>
    Public Function OpenByPhoneTypeGUID(ByVal phoneTypeGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        'Create new command
        cmPhoneSelect7 = connDefault.GetCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] " & _
        "FROM [Phone] TM1 WITH (NOLOCK) " & _
        "WHERE TM1.[PhoneTypeGUID] = @PhoneTypeGUID " & _
        "ORDER BY TM1.[PhoneGUID] ", False)
        If cmPhoneSelect7.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PhoneTypeGUID", DbType.Guid))
        End If
        cmPhoneSelect7.SetParameterGuid(0, phoneTypeGUID)
      PhoneSelect7 = cmPhoneSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return PhoneSelect7
    End Function

    ''' <summary>
    ''' Returns all [Phone] records by [ClientGUID]
    ''' </summary>
    ''' <param name="clientGUID">
    ''' </param>
    ''' <returns></returns>
    ''' <remarks>Records are ordered in ascending order by [PhoneGUID].
    ''' <br />Returned columns: <c>PhoneGUID, PrimaryPhone, PhoneNo, PhoneExtension, PhoneNotes, ClientGUID, PhoneTypeGUID</c>.</remarks>
    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        'Create new command
        cmPhoneSelect7 = connDefault.GetCommand("SELECT TM1.[PhoneGUID], TM1.[PrimaryPhone], TM1.[PhoneNo], TM1.[PhoneExtension], TM1.[PhoneNotes], TM1.[ClientGUID], TM1.[PhoneTypeGUID] " & _
        "FROM [Phone] TM1 WITH (NOLOCK) " & _
        "WHERE TM1.[ClientGUID] = @ClientGUID " & _
        "ORDER BY TM1.[PhoneGUID] ", False)
        If cmPhoneSelect7.IDbCommand.Parameters.Count = 0 Then
            cmPhoneSelect7.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        cmPhoneSelect7.SetParameterGuid(0, clientGUID)
      PhoneSelect7 = cmPhoneSelect7.ExecuteReader(CommandBehavior.CloseConnection)
        Return PhoneSelect7
    End Function

#End Region

    ''' <summary>
    ''' Closes the reader object. 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The m_Disposed flag makes Dispose and Close safe to call more than once. Only the first
        ' call closes anything.
        If Not m_Disposed Then
            m_Disposed = True
            ' The nested Try/Finally blocks make the connection close and the data store dispose
            ' run even when closing the reader throws.
            Try
              If PhoneSelect7 IsNot Nothing Then PhoneSelect7.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    ''' <summary>Closes the reader
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Close()
        Dispose()
    End Sub

    ''' <summary>
    ''' The connection is already closed by Dispose before this runs. Only the data store is
    ''' released here.
    ''' </summary>
    Protected Sub Cleanup()
        'Do not call Close on the connection, dataStore or Transaction here
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
    End Sub

End Class
End Namespace
