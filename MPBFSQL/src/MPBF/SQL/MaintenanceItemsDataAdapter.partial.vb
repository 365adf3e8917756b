' Declares the per-call state that the data adapter's load, scan and update steps share: the open
' scan command and reader, the found flag and statement modes, the generated SQL text, and the
' column values captured before a write.
Imports vellaLix.MPBF
Imports Deklarit.Data
Namespace MPBF.SQL

  Partial Public Class MaintenanceItemsDataAdapter

#Region "Private Members"

#Region "DataReaders"

    Private cmMaintenanceItemsSelect1 As ReadWriteCommand
    Private MaintenanceItemsSelect1 As IDataReader

    ''' <summary>
    ''' The scan command and reader stay open across ScanStart or ScanBy, ScanNext and ScanEnd, and
    ''' ScanEnd closes the reader.
    ''' </summary>
    Private cmMaintenanceItemsSelect4 As ReadWriteCommand
    Private MaintenanceItemsSelect4 As IDataReader
#End Region

    ''' <summary>
    ''' Set to 1 when the last lookup or scan produced a row and to 0 otherwise;
    ''' FillByMaintenanceItemID returns its result from this value.
    ''' </summary>
    Private RcdFound47 As Short
    Private IsModified As Short
    Private Gx_mode As StatementType
    Private sMode47 As StatementType

    Private m_WhereString As String
    Private scmdbuf As String
    Private recordCount As Integer

    Private _Gxremove As Boolean
    ''' <summary>
    ''' These hold the non-key column values captured from a row before it is written, and the
    ''' concurrency check compares them with the stored row.
    ''' </summary>
    Private m__MaintenanceItemDescriptionOriginal As Object
    Private m__AppComponentOriginal As Object
    Private m__MaintenanceItemDescriptionLongOriginal As Object

    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

#End Region

  End Class
End Namespace
