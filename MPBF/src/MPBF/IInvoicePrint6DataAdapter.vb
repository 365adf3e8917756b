' Contract for loading invoice print rows, with no Update to write them back. Each load is either
' a full Fill or a FillPage window, and either unkeyed or narrowed to one gLReferencedClientGUID.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    ''' <summary>
    ''' Filters by gLReferencedClientGUID, not by clientGUID as IInvoicePrint1DataAdapter does.
    ''' </summary>
    Public Interface IInvoicePrint6DataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint6DataSet) As Integer
        ''' <summary>
        ''' Accepts any DataSet, so callers that lack the typed InvoicePrint6DataSet can still load
        ''' rows.
        ''' </summary>
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint6DataSet, ByVal gLReferencedClientGUID As Guid) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint6DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Takes the same key as GetRecordCount below, so that count covers the rows this paging
        ''' walks through.
        ''' </summary>
        Function FillPage(ByVal dataSet As InvoicePrint6DataSet, ByVal gLReferencedClientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Counting always needs a gLReferencedClientGUID.
        ''' </summary>
        Function GetRecordCount(ByVal gLReferencedClientGUID As Guid) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
