' Reads rows of the GeneralLedgerPayment table through a Deklarit data store and returns a live
' IDataReader over either all rows or rows filtered on one or two GUID columns. Each Open method
' follows the same order: init_reader releases any earlier store and builds a new one from the
' configured connection string, then a connection is taken, the command is built, its parameters
' are bound and it runs with CommandBehavior.CloseConnection. The reader, connection and store
' fields are shared by all the Open methods, so only the most recent result set stays open.
' Dispose closes the reader, then the connection, then the store, and nested Finally blocks make
' sure each later step still runs.
Imports vellaLix.Math
Imports vellaLix.Configuration
Imports System.Data
Imports System.Data.SQLClient
Imports DeklaritTransaction
Imports DeklaritLibrary
Imports Deklarit.Data
Imports vxTimeStamp=System.TimeSpan
Imports vxUserID=System.String
Namespace MPBF.SQL

    ''' <summary>
    ''' Use one instance per result set. Each Open call first releases the reader, connection and
    ''' data store of the previous call, so Dispose releases those of the most recent call.
    ''' </summary>
    Public Class GeneralLedgerPaymentDataReader
        Implements IDisposable

        Private scmdbuf As String
        ''' <summary>
        ''' Guards Dispose against running twice; init_reader resets it to False so that the next
        ''' Dispose releases the new reader, connection and store.
        ''' </summary>
        Private m_Disposed As Boolean
        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmGeneralLedgerPaymentSelect8 As Deklarit.Data.ReadWriteCommand
        Private GeneralLedgerPaymentSelect8 As System.Data.IDataReader

        Private Sub init_reader()
            ' On the first call dsDefault is Nothing, so nothing is released. After an earlier
            ' Dispose the flag is already True, so this call returns at once and does not close
            ' anything a second time.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            ' A fresh store is created for every Open, tied to the DeklaritTransaction slot name.
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler,
            "System.Data.SqlClient",
            Configuration.ConnectionString,
                    DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        Public Function Open() As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()


            ' WITH (NOLOCK) reads without taking shared locks, so rows from uncommitted
            ' transactions can appear. Every query here orders by GeneralLedgerPaymentGUID, which
            ' gives callers a stable row order.
            cmGeneralLedgerPaymentSelect8 = connDefault.GetCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
            ' With CloseConnection, closing the returned reader also closes the connection, but
            ' the caller must still call Dispose or Close on this object to release the store.
            GeneralLedgerPaymentSelect8 = cmGeneralLedgerPaymentSelect8.ExecuteReader(CommandBehavior.CloseConnection)

            Return GeneralLedgerPaymentSelect8
        End Function


        Public Function OpenByGeneralLedgerPaymentGUID(ByVal generalLedgerPaymentGUID As System.Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmGeneralLedgerPaymentSelect8 = connDefault.GetCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) WHERE TM1.[GeneralLedgerPaymentGUID] = @GeneralLedgerPaymentGUID ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
            ' The count check keeps the parameter from being added a second time when the command
            ' already carries it.
            If cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Count = 0 Then
                cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Add(dsDefault.GetDbParameter("@GeneralLedgerPaymentGUID", System.Data.DbType.Guid))

            End If
            ' Index 0 refers to the single parameter added above.
            cmGeneralLedgerPaymentSelect8.SetParameter(0, generalLedgerPaymentGUID)
            GeneralLedgerPaymentSelect8 = cmGeneralLedgerPaymentSelect8.ExecuteReader(CommandBehavior.CloseConnection)

            Return GeneralLedgerPaymentSelect8
        End Function

        Public Function OpenByGLGUID(ByVal gLGUID As System.Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmGeneralLedgerPaymentSelect8 = connDefault.GetCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) WHERE TM1.[GLGUID] = @GLGUID ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
            If cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Count = 0 Then
                cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", System.Data.DbType.Guid))

            End If
            cmGeneralLedgerPaymentSelect8.SetParameterGuid(0, gLGUID)
            GeneralLedgerPaymentSelect8 = cmGeneralLedgerPaymentSelect8.ExecuteReader(CommandBehavior.CloseConnection)

            Return GeneralLedgerPaymentSelect8
        End Function

        Public Function OpenByGLGUIDGLPaymentForGLGUID(ByVal gLGUID As System.Guid, ByVal gLPaymentForGLGUID As System.Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmGeneralLedgerPaymentSelect8 = connDefault.GetCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) WHERE TM1.[GLGUID] = @GLGUID and TM1.[GLPaymentForGLGUID] = @GLPaymentForGLGUID ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
            If cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Count = 0 Then
                ' The order of the Add calls fixes the indexes: @GLGUID is 0 and
                ' @GLPaymentForGLGUID is 1, matching the bindings below. Swapping either pair
                ' would bind each value to the other column.
                cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Add(dsDefault.GetDbParameter("@GLGUID", System.Data.DbType.Guid))
                cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", System.Data.DbType.Guid))

            End If
            cmGeneralLedgerPaymentSelect8.SetParameterGuid(0, gLGUID)
            cmGeneralLedgerPaymentSelect8.SetParameter(1, gLPaymentForGLGUID)
            GeneralLedgerPaymentSelect8 = cmGeneralLedgerPaymentSelect8.ExecuteReader(CommandBehavior.CloseConnection)

            Return GeneralLedgerPaymentSelect8
        End Function

        Public Function OpenByGLPaymentForGLGUID(ByVal gLPaymentForGLGUID As System.Guid) As IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            cmGeneralLedgerPaymentSelect8 = connDefault.GetCommand("SELECT TM1.[GeneralLedgerPaymentGUID], TM1.[AmountPaid], TM1.[GeneralLedgerPaymentGST], TM1.[GLGUID], TM1.[GLPaymentForGLGUID] AS GLPaymentForGLGUID FROM [GeneralLedgerPayment] TM1 WITH (NOLOCK) WHERE TM1.[GLPaymentForGLGUID] = @GLPaymentForGLGUID ORDER BY TM1.[GeneralLedgerPaymentGUID] ", False)
            If cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Count = 0 Then
                cmGeneralLedgerPaymentSelect8.IDBCOMMAND.Parameters.Add(dsDefault.GetDbParameter("@GLPaymentForGLGUID", System.Data.DbType.Guid))

            End If
            cmGeneralLedgerPaymentSelect8.SetParameter(0, gLPaymentForGLGUID)
            GeneralLedgerPaymentSelect8 = cmGeneralLedgerPaymentSelect8.ExecuteReader(CommandBehavior.CloseConnection)

            Return GeneralLedgerPaymentSelect8
        End Function


        Public Sub Dispose() Implements IDisposable.Dispose
            ' Because of this check, calling Close and then Dispose releases everything only once.
            If m_Disposed Then
                Return
            End If
            m_Disposed = True
            ' If closing the reader throws, the connection is still closed and Cleanup still runs,
            ' after which the exception propagates to the caller.
            Try
                If GeneralLedgerPaymentSelect8 IsNot Nothing Then GeneralLedgerPaymentSelect8.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End Sub

        Public Sub Close()
            Dispose()
        End Sub

        ''' <summary>
        ''' Only disposes the store; the field keeps its reference, which is why init_reader's
        ''' Nothing check alone does not show whether the store is still live.
        ''' </summary>
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Resets the disposal flag before init_reader builds the new store.
        ''' </summary>
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
        End Sub

    End Class
End Namespace
