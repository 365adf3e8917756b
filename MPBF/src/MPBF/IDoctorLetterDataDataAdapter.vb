' Read-only contract for doctor letter data keyed by appointment GUID. Fill and FillPage each come
' in typed, untyped and keyed forms. GetRecordCount takes the same GUID, and a Filter string
' property sits alongside them. No Update is declared.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IDoctorLetterDataDataAdapter
        ' Methods
        Function Fill(ByVal dataSet As DoctorLetterDataDataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As DoctorLetterDataDataSet, ByVal appointmentGUID As Guid) As Integer
        Function FillPage(ByVal dataSet As DoctorLetterDataDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DoctorLetterDataDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' No parameterless count is declared, so totals for the unkeyed fills are not available
        ''' through this contract.
        ''' </summary>
        Function GetRecordCount(ByVal appointmentGUID As Guid) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
