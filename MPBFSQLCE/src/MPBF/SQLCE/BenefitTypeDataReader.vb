' Opens forward-only readers over the BenefitType table, either all rows or the single row for one
' GUID, ordered by GUID. Each Open call first tears down any earlier store, connection and reader
' through init_reader, then builds a fresh DataStore, connection and command and returns the live
' reader. Readers run with CloseConnection, so closing the reader also closes its connection.
' Dispose closes the reader, then the connection, then the store, using nested Finally blocks so
' later steps still run if an earlier one throws.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE

    Public Class BenefitTypeDataReader
        Implements IDisposable

        Private scmdbuf As String
        Private m_Disposed As Boolean

        Private dsDefault As Deklarit.Data.DataStore
        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmBenefitTypeSelect4 As Deklarit.Data.ReadWriteCommand
        Private BenefitTypeSelect4 As IDataReader


        'main code

        Private Sub init_reader()
            ' A previous store means an earlier Open left resources behind, so they are released
            ' before being replaced; if that instance was already disposed, Dispose does nothing.
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Clearing the flag lets a later Dispose release this new store.
            m_Disposed = False


        End Sub

        Public Function Open() As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            '*****************************************
            ' Command BenefitTypeSelect4
            '*****************************************
            cmBenefitTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[BenefitTypeGUID], TM1.[BenefitType] FROM [BenefitType] TM1 ORDER BY TM1.[BenefitTypeGUID] ", False)

            ' Bind the return values to the object
            BenefitTypeSelect4 = cmBenefitTypeSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)


            ' The reader stays tied to this object, so disposing this object closes it under the
            ' caller.
            Return BenefitTypeSelect4

        End Function

        Public Function OpenByBenefitTypeGUID(ByVal benefitTypeGUID As Guid) As IDataReader

            init_reader()

            connDefault = dsDefault.GetReadWriteConnection()

            '*****************************************
            ' Command BenefitTypeSelect4
            '*****************************************
            cmBenefitTypeSelect4 = connDefault.GetNewCommand("SELECT TM1.[BenefitTypeGUID], TM1.[BenefitType] FROM [BenefitType] TM1 WHERE TM1.[BenefitTypeGUID] = ? ORDER BY TM1.[BenefitTypeGUID] ", False)

            ' The ? placeholder is positional, so the single parameter is added once and set by
            ' index 0.
            If cmBenefitTypeSelect4.IDbCommand.Parameters.Count = 0 Then
                cmBenefitTypeSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("BenefitTypeGUID", System.Data.SqlDbType.UniqueIdentifier))
            End If
            cmBenefitTypeSelect4.SetParameter(0, benefitTypeGUID)
            ' Bind the return values to the object
            BenefitTypeSelect4 = cmBenefitTypeSelect4.ExecuteReader(System.Data.CommandBehavior.CloseConnection)


            Return BenefitTypeSelect4

        End Function

        Public Sub Dispose() Implements System.IDisposable.Dispose

            If (Not (m_Disposed)) Then
                ' The flag is set before any cleanup, so a repeated Dispose or Close call returns
                ' at once.
                m_Disposed = True
                Try
                    If BenefitTypeSelect4 IsNot Nothing Then BenefitTypeSelect4.Close()
                Finally
                    Try

                        If connDefault IsNot Nothing Then connDefault.Close()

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

    End Class
End Namespace
