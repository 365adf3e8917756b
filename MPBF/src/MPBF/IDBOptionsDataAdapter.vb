' Declares the contract for loading and saving DB option data. Typed DBOptionsDataSet fills can
' take the whole table, one integer ID, one option string or a single page, each with a matching
' record count where one is declared. Update accepts any DataSet. Callers obtain this contract
' through the adapter factory's GetDBOptionsDataAdapter.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IDBOptionsDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As DBOptionsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Takes the same string filter as FillPageByDBOption and FillByDBOption, so a caller can
        ''' size pages from this count.
        ''' </summary>
        Function GetRecordCountByDBOption(ByVal dBOption As String) As Integer
        Function FillPageByDBOption(ByVal dataSet As DBOptionsDataSet, ByVal dBOption As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByDBOption(ByVal dataSet As DBOptionsDataSet, ByVal dBOption As String) As Integer
        ''' <summary>
        ''' Returns Boolean rather than a row count, unlike the Fill overload that takes the same
        ''' integer key.
        ''' </summary>
        Function FillByDBOptionID(ByVal dataSet As DBOptionsDataSet, ByVal dBOptionID As Integer) As Boolean
        Function Fill(ByVal dataSet As DBOptionsDataSet) As Integer
        Function Fill(ByVal dataSet As DBOptionsDataSet, ByVal dBOptionID As Integer) As Integer
    End Interface

End Namespace
