' Declares the contract for a letter and email template editor: a layout path, template and client
' lists, message fields, keys for the chosen client and appointment, and paired item and data
' tables for each record kind. It also exposes two save actions that a caller can trigger.
Imports System.Windows.Forms

Public Interface ITemplateEditorTX

    ''' <summary>
    ''' Read-only, so code that holds only this interface can read the layout path but never assign
    ''' it.
    ''' </summary>
    ReadOnly Property LayoutFilePath() As String
    Property LetterDataSource() As String
    Property LetterTemplateList() As DataTable
    Property ClientList() As DevExpress.Xpo.XPCollection(Of Data.Client)

    Property EmailSubject As String
    Property Recipients As String()
    Property ClientGUID As Guid
    Property AppointmentGUID As Guid
    Property SelectedTemplate As String
    Property FileAttachment As String
    Property TemplateLocation As String

    Property ConsultationItems As DataTable
    Property ReferrerItems As DataTable
    Property ClientHistoryItems As DataTable
    Property AppointmentItems As DataTable
    Property ClientItems As DataTable
    Property ClientAddressItems As DataTable
    Property SnippetItems As DataTable

    Property ClientTables As DataTable


    Property ClientEmailItems As DataTable
    Property ClientPhoneItems As DataTable
    Property ClientAppointmentList As MPBF.dpClientAppointmentsDataSet

    Property AppointmentData As DataTable
    Property ConsultationData As DataTable
    Property ClientHistory As DataTable
    Property ClientData As DataTable
    Property ReferrerData As DataTable
    Property ClientAddressData As DataTable
    Property ClientEmailData As DataTable
    Property ClientPhoneData As DataTable
    ''' <summary>
    ''' Both save actions take no arguments, so an implementer must take what it saves from its own
    ''' state, such as the properties above.
    ''' </summary>
    Sub FileSaveToClientRecord()
    Sub FileSaveToComputer()
End Interface
