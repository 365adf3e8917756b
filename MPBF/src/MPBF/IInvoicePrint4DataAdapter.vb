' Read-only contract for InvoicePrint4DataSet keyed by location ID and user ID together, with
' fills, pages, a two-key count and a Filter property. Unlike the other numbered print adapters
' shown, it also exposes Transaction and Order properties.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IInvoicePrint4DataAdapter
        Property Transaction() As System.Data.IDbTransaction
        ''' <summary>
        ''' Order is an untyped ArrayList, so the compiler does not check the type of its elements.
        ''' </summary>
        Property Order() As System.Collections.ArrayList
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint4DataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint4DataSet, ByVal locationID As Integer, ByVal userID As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal locationID As Integer, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function GetRecordCount(ByVal locationID As Integer, ByVal userID As Integer) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
