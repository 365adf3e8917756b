' Streams rows of the Locations table to callers as an IDataReader, either all rows or those
' filtered by location ID or postcode GUID, always ordered by LocationID. Each Open call first
' tears down anything left from an earlier call, builds a fresh data store, opens a connection and
' runs one command. The returned reader stays owned by this object, so disposing it or calling
' another Open closes that reader and its connection.
Imports vellaLix.BELBENIA.BusinessFramework
Imports vellaLix.BELBENIA.BusinessFramework.ReadRules
Namespace MPBF.SQL
    Public Class LocationsDataReader
        Implements IDisposable

        '!+
        '!!snippet header
        Private scmdbuf As String
        ''' <summary>
        ''' Guards Dispose so its cleanup runs once per opened reader; init_reader clears it again
        ''' for the next query.
        ''' </summary>
        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        '!-
        '!+
        '!!LocationsSelect6
        Private cmLocationsSelect6 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' The reader handed to the caller; kept here so Dispose can close it.
        ''' </summary>
        Private LocationsSelect6 As IDataReader

        '!-

        '!+
        '!!LocationsReaderInit
        Private Sub init_reader()
            ' Releases the previous reader, connection and store before a new query, so only one
            ' reader per instance is open at a time.
            If dsDefault IsNot Nothing Then
                Dispose()
            End If
            Initialize()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub
        '!-
        '!+
        '!!LocationsSelect6
        Public Function Open() As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' WITH (NOLOCK) reads without taking shared locks, so rows written by uncommitted
            ' transactions may appear.
            cmLocationsSelect6 = connDefault.GetCommand("SELECT TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID] FROM [Locations] TM1 WITH (NOLOCK) ORDER BY TM1.[LocationID] ", False)
            ' CloseConnection ties the connection's lifetime to the reader: closing the reader
            ' also closes connDefault.
            LocationsSelect6 = cmLocationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return LocationsSelect6
        End Function
        '!-
        '!+
        '!!LocationsReadMultiple
        Public Function OpenByLocationID(ByVal locationID As Integer) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmLocationsSelect6 = connDefault.GetCommand("SELECT TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID] FROM [Locations] TM1 WITH (NOLOCK) WHERE TM1.[LocationID] = @LocationID ORDER BY TM1.[LocationID] ", False)
            ' The parameter is added only when the command has none, so index 0 in SetParameter
            ' always refers to @LocationID.
            If cmLocationsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmLocationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", DbType.Int32))
            End If
            cmLocationsSelect6.SetParameter(0, locationID)
            LocationsSelect6 = cmLocationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return LocationsSelect6
        End Function
        '!-
        '!+
        '!!LocationsReadMultiple1
        Public Function OpenByPostcodeGUID(ByVal postcodeGUID As Guid) As IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            cmLocationsSelect6 = connDefault.GetCommand("SELECT TM1.[LocationID], TM1.[LocationColour], TM1.[LocationNextInvoiceNumber], TM1.[LocationNextPaymentNumber], TM1.[Location], TM1.[LocationAddressLine1], TM1.[LocationAddressLine2], TM1.[LocationPhone], TM1.[LocationEmail], TM1.[LocationFax], TM1.[LocationInactive], TM1.[LocationAbbreviation], TM1.[PostcodeGUID] FROM [Locations] TM1 WITH (NOLOCK) WHERE TM1.[PostcodeGUID] = @PostcodeGUID ORDER BY TM1.[LocationID] ", False)
            If cmLocationsSelect6.IDbCommand.Parameters.Count = 0 Then
                cmLocationsSelect6.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PostcodeGUID", DbType.Guid))
            End If
            ' Binds the GUID to the single parameter at index 0, which is @PostcodeGUID.
            cmLocationsSelect6.SetParameterGuid(0, postcodeGUID)
            LocationsSelect6 = cmLocationsSelect6.ExecuteReader(CommandBehavior.CloseConnection)
            Return LocationsSelect6
        End Function
        '!-
#Region "IDisposable Support"
        '!+
        '!!locationsselect5
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Setting the flag first means a second Dispose call, such as the one init_reader
            ' makes after an explicit Close, does nothing.
            If Not m_Disposed Then
                m_Disposed = True
                Try
                    If LocationsSelect6 IsNot Nothing Then
                        LocationsSelect6.Close()
                    End If
                Finally
                    ' Nested Try/Finally blocks make the connection close and the store disposal
                    ' run even if closing the reader throws.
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
        '!-
        '!+
        '!!LocationsClose
        Public Sub Close()
            ' Close and Dispose are interchangeable; both end the current reader.
            Dispose()
        End Sub
        '!-

        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then
                dsDefault.Dispose()
            End If
        End Sub

#End Region
        Private Sub Initialize()
            ' Re-arms Dispose for the store about to be created.
            m_Disposed = False
            scmdbuf = ""
        End Sub
    End Class
End Namespace
