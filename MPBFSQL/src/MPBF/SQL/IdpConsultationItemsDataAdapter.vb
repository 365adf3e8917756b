' Declares, for builds other than Pocket PC, the fill, paged fill, record count and table mapping
' members that a consultation items adapter must provide.
#If PocketPC = False Then

Imports System.Data
Namespace MPBF.SQL
Public Interface IdpConsultationItemsDataAdapter

    Function Fill(ByVal dataSet As DataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, ByVal iStartRow As Integer, ByVal iMaxRows As Integer) As Integer
    ReadOnly Property TableMappings() As ITableMappingCollection
    Function GetRecordCount() As Integer
End Interface
End Namespace
#End If
