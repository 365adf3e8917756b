' Runs fixed SELECT queries on the Nutrients table through a Deklarit DataStore backed by SQL CE,
' and returns the open IDataReader to the caller. Each Open call first releases any earlier store,
' then builds a new store, connection and command. The reader runs with
' CommandBehavior.CloseConnection, so closing it also closes the connection. The caller must call
' Close or Dispose, which release the reader, connection and store in that order.
Imports Deklarit.Data
Imports Deklarit.Data.Querying
Imports Deklarit.Data.TypeConversion
Imports vellaLix.BELBENIA.SQLCE

Namespace MPBF.SQLCE
Public Class NutrientsDataReader
    Implements IDisposable

#Region " Private members "
    Private scmdbuf As String ' See Initialize() below

    ''' <summary>
    ''' Becomes False once init_reader sets up a store, and True on the first Dispose, so later
    ''' Dispose calls do nothing until the next Open.
    ''' </summary>
    Private m_Disposed As Boolean 
    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmNutrientsSelect4 As ReadWriteCommand
    Private NutrientsSelect4 As IDataReader
#End Region

#Region " Constructors "
    Public Sub New()
    End Sub
#End Region

#Region " IDataReader "

    Private Sub init_reader()
        ' Calling Open again on the same instance closes the previous reader and store first,
        ' because only one set of fields holds them.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        dsDefault = New Deklarit.Data.DataStore(New SqlCeHandler, Configuration.ConnectionString,
        DeklaritTransaction.TransactionSlotName)
        ' Dispose set the flag to True above, so it is cleared again here so the new store can
        ' still be released.
        m_Disposed = False
    End Sub

    Public Function Open() As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmNutrientsSelect4 = connDefault.GetNewCommand("SELECT " & _
"TM1.[NutrientID], TM1.[NutrientDescription], TM1.[NutrientDescriptionLong], TM1.[NutrientScale], " & _
"TM1.[NutrientDecimalPlaces]" & _
" FROM [Nutrients] TM1" & _
" ORDER BY TM1.[NutrientID] ", false)
			NutrientsSelect4 = cmNutrientsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
        Return NutrientsSelect4
    End Function

    Public Function OpenByNutrientID( ByVal nutrientID As Int32) As IDataReader
        Me.init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        cmNutrientsSelect4 = connDefault.GetNewCommand("SELECT " & _
"TM1.[NutrientID], TM1.[NutrientDescription], TM1.[NutrientDescriptionLong], TM1.[NutrientScale], " & _
"TM1.[NutrientDecimalPlaces]" & _
" FROM [Nutrients] TM1" & _
" WHERE TM1.[NutrientID] = ?" & _
" ORDER BY TM1.[NutrientID] ", false)
			' The ? placeholder is bound by position, so one parameter is added only when the
			' command has none, and index 0 then receives the ID.
			If cmNutrientsSelect4.IDbCommand.Parameters.Count = 0 Then
				cmNutrientsSelect4.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("NutrientID", SqlDbType.Int))
			End If
			cmNutrientsSelect4.SetParameter(0, nutrientID)
			NutrientsSelect4 = cmNutrientsSelect4.ExecuteReader(CommandBehavior.CloseConnection)
        Return NutrientsSelect4
    End Function

    ''' <summary>
    ''' Closes the reader, connection and store that Open or OpenByNutrientID set; those still
    ''' Nothing are skipped.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                ' Close the DataReader
                If NutrientsSelect4 IsNot Nothing Then NutrientsSelect4.Close()
            Finally
                ' The nested Finally blocks let the connection and store be released even if
                ' closing an earlier object throws.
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
        'Clean up after ourselves	
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = false
        scmdbuf = ""
    End Sub

#End Region

End Class

End Namespace
