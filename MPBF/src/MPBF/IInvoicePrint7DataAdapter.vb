' Contract for loading invoice print rows keyed by a third-party billable Guid. Because it
' inherits System.Data.IDataAdapter, an implementer must also supply that interface's members,
' such as FillSchema and Update.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    ''' <summary>
    ''' Filters by the Guid gLThirdPartyBillableGUID; no Update is declared.
    ''' </summary>
    Public Interface IInvoicePrint7DataAdapter
        Inherits System.Data.IDataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint7DataSet) As Integer
        ''' <summary>
        ''' This signature matches IDataAdapter.Fill, which the interface also inherits.
        ''' </summary>
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint7DataSet, ByVal gLThirdPartyBillableGUID As Guid) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint7DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Pass the same Guid to GetRecordCount to learn how many rows this paging can reach.
        ''' </summary>
        Function FillPage(ByVal dataSet As InvoicePrint7DataSet, ByVal gLThirdPartyBillableGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Counting always needs a gLThirdPartyBillableGUID.
        ''' </summary>
        Function GetRecordCount(ByVal gLThirdPartyBillableGUID As Guid) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
