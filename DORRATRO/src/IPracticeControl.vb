Imports vellaLix.MPBF.ClientHistoryDataSet
Imports vellaLix.MPBF.ConsultationDataSet

''' <summary>
''' Interface to be used for the treatment modalities within the Consultation module
''' </summary>
Public Interface IPracticeControl

    Property Title() As String
    Property ConsultationField() As String
    Property LayoutItemName() As String

    Sub LoadControl(ByVal ClientLayoutControl As DevExpress.XtraLayout.LayoutControl)
    ''' <summary>
    ''' Both loaders take their arguments ByRef, so an implementation can reassign the caller's
    ''' row or name variable itself.
    ''' </summary>
    Sub LoadClient(ByRef ClientHistoryRow As ClientHistoryRow)
    Sub LoadConsultation(ByRef ConsultationRow As ConsultationRow, ByRef ClientName As String)
    Sub Save()

End Interface
