' Holds the per-call state of the InvoicesItems adapter: the data store and its connection, one
' command and reader pair for each count or scan query, the current statement mode, the found-row
' flag shared by the scan and load steps, and the pre-change column values captured before each
' write. Initialize resets the flags, counters and captured values at the start of each fill,
' count and update call.
Imports Deklarit.Data

Namespace MPBF.SQLCE
Partial Public Class InvoicesItemsDataAdapter

    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection
    Private cmInvoicesItemsSelect1 As ReadWriteCommand
    Private InvoicesItemsSelect1 As IDataReader
    Private cmInvoicesItemsSelect2 As ReadWriteCommand
    Private InvoicesItemsSelect2 As IDataReader
    Private cmInvoicesItemsSelect3 As ReadWriteCommand
    Private InvoicesItemsSelect3 As IDataReader
    Private cmInvoicesItemsSelect4 As ReadWriteCommand
    Private InvoicesItemsSelect4 As IDataReader
    Private cmInvoicesItemsSelect6 As ReadWriteCommand
    Private InvoicesItemsSelect6 As IDataReader
    Private Gx_mode As System.Data.StatementType
    ''' <summary>
    ''' Set to 1 while the scan reader has a row copied into the working row and 0 otherwise;
    ''' FillByInvoiceItemGUID turns it into its True or False result.
    ''' </summary>
    Private RcdFound43 As Short
    Private scmdbuf As String
    Private recordCount As Integer
    Private _Gxremove As Boolean
    Private sMode43 As System.Data.StatementType
    Private m__InvoiceItemSellPriceOriginal, m__ItemDiscountOriginal, m__ItemGSTAmountOriginal, m__ItemQuantityOriginal, m__InvoiceItemCodeOriginal, m__InvoiceItemDescriptionOriginal, m__GLGUIDOriginal, m__ItemGUIDOriginal, m__InvoiceItemAppointmentGUIDOriginal As Object
    Private IsModified As Short
    Private m_WhereString As String
End Class
End Namespace
