' Declares the data-access contracts the program's data layer is written against, plus two enums
' used with them. Adapter interfaces load rows into a typed dataset, either whole through Fill or
' a slice at a time through FillPage, whose last two arguments are always startRow and maxRows.
' Where an adapter takes query arguments, GetRecordCount, the parameterised Fill and the
' parameterised FillPage share one argument list, so a count and its pages can be requested with
' identical values. Filter, Order and Transaction are properties on the instance rather than call
' arguments, so they are set on the object before the fill or open call they are meant to shape.
' Reader interfaces return a forward-only System.Data.IDataReader instead of filling a dataset.
Namespace MPBF

''' <summary>
''' None of the fills here take query arguments, only the dataset and, for paging, startRow and
''' maxRows. Any narrowing therefore has to come through Filter, and the parameter-free
''' GetRecordCount has nothing to be kept in step with except that property.
''' </summary>
Public Interface IdpAppointmentsNotInvoicedDataAdapter
	''' <summary>
	''' If a caller treats this count as the size of what FillPage walks through, a count of 45 with
	''' maxRows 20 needs three FillPage calls, the last bringing at most 5 rows. That reckoning only
	''' holds if Filter is unchanged between the count and the fills.
	''' </summary>
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpAppointmentsNotInvoicedDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpAppointmentsNotInvoicedDataSet) As Integer
	''' <summary>
	''' Overloads are chosen at compile time from the declared type of the argument. A typed set
	''' held in a variable declared as System.Data.DataSet therefore reaches this overload, not the
	''' typed one above it.
	''' </summary>
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Only the clientGUID form of GetRecordCount exists here. The parameter-free Fill and FillPage at
''' the top have no count of their own to pair with.
''' </summary>
Public Interface IdpClientAddressDataAdapter
	Function FillPage(ByVal dataSet As dpClientAddressDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientAddressDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' Guid is a value type, so this argument is always present; how a value that matches no rows
	''' is handled is left to implementations.
	''' </summary>
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpClientAddressDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientAddressDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Carries Transaction and Order but no Filter. Narrowing comes only from clientEntryTypeID and
''' addressTypeGUID, passed in that order on the count, page and whole-fill calls alike.
''' </summary>
Public Interface IdpClientAddressExportDataAdapter
    ''' <summary>
    ''' A read-write property, so a transaction is handed over by assignment before a fill rather
    ''' than per call. The interface does not say which calls read it.
    ''' </summary>
    Property Transaction() As System.Data.IDbTransaction
    ''' <summary>
    ''' ArrayList stores Object, so nothing checks at compile time what is added to Order. The
    ''' element type an implementation expects is not fixed by this declaration.
    ''' </summary>
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As dpClientAddressExportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientAddressExportDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpClientAddressExportDataSet, ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientAddressExportDataSet, ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As Guid) As Integer
End Interface

''' <summary>
''' Same member set and argument order as the address adapter above, keyed by clientGUID, with
''' Filter as an extra narrowing input.
''' </summary>
Public Interface IdpClientAppointmentsDataAdapter
	Function FillPage(ByVal dataSet As dpClientAppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientAppointmentsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpClientAppointmentsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientAppointmentsDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Has no Filter, Order or Transaction, so the four month and day values are its only query inputs.
''' </summary>
Public Interface IdpClientBirthdaysDataAdapter
	Function FillPage(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientBirthdaysDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer
	''' <summary>
	''' Six Integer parameters sit side by side: startMonth, startDay, endMonth, endDay, startRow,
	''' maxRows. Swapping any two still compiles, so named arguments are the only guard against a
	''' silent mix-up here.
	''' </summary>
	Function FillPage(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer
End Interface

''' <summary>
''' Same shape as the other client-keyed adapters: the clientGUID overloads plus Filter.
''' </summary>
Public Interface IdpClientContactsDataAdapter
	Function FillPage(ByVal dataSet As dpClientContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientContactsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpClientContactsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientContactsDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Keyed by a single DateTime instead of a client. DateTime is a value type, so passing Nothing in
''' Visual Basic gives DateTime.MinValue rather than an absent value.
''' </summary>
Public Interface IdpClientEmailsDataAdapter
	Function FillPage(ByVal dataSet As dpClientEmailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientEmailsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal lastApptDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As dpClientEmailsDataSet, ByVal lastApptDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientEmailsDataSet, ByVal lastApptDate As DateTime) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Has no Filter, Order or Transaction. The count and the fills depend only on clientEntryTypeID
''' and the date pair.
''' </summary>
Public Interface IdpClientExportDataAdapter
	Function FillPage(ByVal dataSet As dpClientExportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientExportDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' startDate and endDate are both DateTime and adjacent, so passing them in the wrong order
	''' compiles without complaint.
	''' </summary>
	Function GetRecordCount(ByVal clientEntryTypeID As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As dpClientExportDataSet, ByVal clientEntryTypeID As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientExportDataSet, ByVal clientEntryTypeID As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
End Interface

''' <summary>
''' Extends the export adapter, so an implementation must supply every base member as well as
''' FillReport. Code holding only an IdpClientExportDataAdapter reference cannot call FillReport
''' without converting to this type.
''' </summary>
Public Interface IdpClientExportDataAdapter1
	Inherits IdpClientExportDataAdapter
	''' <summary>
	''' Takes the same arguments as the parameterised Fill it inherits but is a separate member with
	''' its own name, so callers choose between them explicitly.
	''' </summary>
	Function FillReport(ByVal dataSet As dpClientExportDataSet, ByVal clientEntryTypeID As Integer, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
End Interface

''' <summary>
''' Keyed by a client together with a transaction type given as a plain Integer.
''' </summary>
Public Interface IdpClientInvoicesDataAdapter
	Function FillPage(ByVal dataSet As dpClientInvoicesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientInvoicesDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' gLTransactionTypeID is an Integer, not the TransactionType enum declared below, so values
	''' passed here are not tied to that enum's members by the compiler.
	''' </summary>
	Function GetRecordCount(ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Integer) As Integer
	Function FillPage(ByVal dataSet As dpClientInvoicesDataSet, ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientInvoicesDataSet, ByVal clientGUID As Guid, ByVal gLTransactionTypeID As Integer) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Inherits System.Data.IDataAdapter, so an implementation must also supply that interface's
''' members, such as FillSchema, Update, GetFillParameters and the mapping properties. It also has
''' Transaction, Order and Filter, so it can be handed to code that only knows IDataAdapter.
''' </summary>
Public Interface IdpClientLetterDataDataAdapter
    Inherits System.Data.IDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As dpClientLetterDataDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientLetterDataDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	''' <summary>
	''' Same signature as IDataAdapter.Fill, so this declaration shadows the inherited one. An
	''' implementing class can satisfy both with one method by naming both in its Implements clause.
	''' </summary>
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpClientLetterDataDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientLetterDataDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Has Transaction but no Order or Filter. The four query arguments are the only way to narrow what
''' is counted or filled.
''' </summary>
Public Interface IdpClientListDataAdapter
    Property Transaction() As System.Data.IDbTransaction
	Function FillPage(ByVal dataSet As dpClientListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientListDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' The two Integers and the two Booleans are each adjacent pairs of one type. Swapping
	''' clientEntryTypeID with clientPractitionerID, or includeInactiveClients with
	''' clientAndThirdParty, compiles without complaint.
	''' </summary>
	Function GetRecordCount(ByVal clientEntryTypeID As Integer, ByVal clientPractitionerID As Integer, ByVal includeInactiveClients As Boolean, ByVal clientAndThirdParty As Boolean) As Integer
	Function FillPage(ByVal dataSet As dpClientListDataSet, ByVal clientEntryTypeID As Integer, ByVal clientPractitionerID As Integer, ByVal includeInactiveClients As Boolean, ByVal clientAndThirdParty As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientListDataSet, ByVal clientEntryTypeID As Integer, ByVal clientPractitionerID As Integer, ByVal includeInactiveClients As Boolean, ByVal clientAndThirdParty As Boolean) As Integer
End Interface

Public Interface IdpClientReferralsDataAdapter
	Function FillPage(ByVal dataSet As dpClientReferralsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientReferralsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpClientReferralsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientReferralsDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Parameter-free like the appointments adapter at the top, so Filter is its only narrowing input.
''' </summary>
Public Interface IdpClientReportsDataAdapter
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpClientReportsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientReportsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Has Transaction and Order but no Filter; all search criteria go through the six query arguments.
''' </summary>
Public Interface IdpClientSearchDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As dpClientSearchDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientSearchDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' Every criterion is passed on every call. Four adjacent String parameters followed by a Guid
	''' and another String mean a misplaced string argument compiles without complaint, so named
	''' arguments help here.
	''' </summary>
	Function GetRecordCount(ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As Guid, ByVal friendlyClientID As String) As Integer
	Function FillPage(ByVal dataSet As dpClientSearchDataSet, ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As Guid, ByVal friendlyClientID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpClientSearchDataSet, ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As Guid, ByVal friendlyClientID As String) As Integer
End Interface

''' <summary>
''' Combines IDataAdapter with a parameter-free count and Filter. An implementation owes both the
''' IDataAdapter members and those declared here.
''' </summary>
Public Interface IdpConsultationItemsDataAdapter
    Inherits System.Data.IDataAdapter
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpConsultationItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpConsultationItemsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Filter and Order are properties and Open takes nothing, so whatever shapes the reader's rows
''' must be set on the object before Open is called.
''' </summary>
Public Interface IdpConsultationItemsDataReader
	Function Open() As System.Data.IDataReader
	''' <summary>
	''' Paired with Open on the same object. A caller that opens through this interface has this
	''' method available to end that use.
	''' </summary>
	Sub Close()
	Property Order As System.Collections.ArrayList
	Property Filter As String
End Interface

''' <summary>
''' Carries all three shaping properties, Transaction, Order and Filter, alongside the clientGUID
''' overloads.
''' </summary>
Public Interface IdpDASSDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As dpDASSDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpDASSDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpDASSDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpDASSDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Fills a TemplatesDataSet, the same dataset type the SMS message adapter below uses. One set
''' instance can therefore be passed to either adapter.
''' </summary>
Public Interface IdpDefaultEmailMessageDataAdapter
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As TemplatesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As TemplatesDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Member set identical to the email message adapter above, differing only in the interface name.
''' </summary>
Public Interface IdpDefaultSMSMessageDataAdapter
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As TemplatesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As TemplatesDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

Public Interface IdpDietChartsDataAdapter
	Function FillPage(ByVal dataSet As dpDietChartsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpDietChartsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpDietChartsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpDietChartsDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Inherits IDataAdapter and adds Transaction; it has no Order or Filter.
''' </summary>
Public Interface IdpGLSearchDataAdapter
    Inherits System.Data.IDataAdapter
    Property Transaction() As System.Data.IDbTransaction
	Function FillPage(ByVal dataSet As dpGLSearchDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpGLSearchDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' gLTransactionTypeID and gLID are adjacent Integers, so swapping them compiles. The Guid that
	''' follows cannot be confused with them.
	''' </summary>
	Function GetRecordCount(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpGLSearchDataSet, ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpGLSearchDataSet, ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid) As Integer
End Interface

''' <summary>
''' Keyed by invoiceGUID rather than a client, and it fills GeneralLedgerPaymentDataSet, a different
''' type from the GeneralLedgerDataSet used by the payment summary adapter.
''' </summary>
Public Interface IdpGeneralLedgerPaymentsDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal invoiceGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal invoiceGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal invoiceGUID As Guid) As Integer
	Property Filter As String
End Interface

Public Interface IdpHonosDataAdapter
	Function FillPage(ByVal dataSet As dpHonosDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpHonosDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpHonosDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpHonosDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Parameter-free count and fills, with Transaction and Order as well as Filter.
''' </summary>
Public Interface IdpInvoiceListDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpInvoiceListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpInvoiceListDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

Public Interface IdpItemSalesReportDataAdapter
	Function FillPage(ByVal dataSet As dpItemSalesReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpItemSalesReportDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' Two adjacent DateTime parameters; reversing them compiles, and what an implementation does
	''' with a start after the end is not fixed here.
	''' </summary>
	Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As dpItemSalesReportDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpItemSalesReportDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Inherits IDataAdapter and carries Transaction, Order and Filter together.
''' </summary>
Public Interface IdpNotesDataAdapter
    Inherits System.Data.IDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As NotesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As NotesDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' userID and sendToUserID are adjacent Integers, so passing them the wrong way round compiles
	''' without complaint.
	''' </summary>
	Function GetRecordCount(ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As NotesDataSet, ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As NotesDataSet, ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As DateTime) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Same shaping properties as the invoice list adapter, with a parameter-free count.
''' </summary>
Public Interface IdpOpenInvoicesDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpOpenInvoicesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpOpenInvoicesDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Has Order only, with no Transaction or Filter, so its query arguments are the only narrowing
''' input.
''' </summary>
Public Interface IdpPaymentSummaryDataAdapter
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As GeneralLedgerDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As GeneralLedgerDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' Two adjacent DateTimes followed by two adjacent Booleans. Within each pair the arguments can
	''' be swapped without a compile error.
	''' </summary>
	Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean) As Integer
	Function FillPage(ByVal dataSet As GeneralLedgerDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As GeneralLedgerDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal bankedPayments As Boolean, ByVal allPayments As Boolean) As Integer
End Interface

Public Interface IdpPractitionerListDataAdapter
	Function FillPage(ByVal dataSet As dpPractitionerListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpPractitionerListDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' A Boolean flag is the only query input. Passing True or False selects between two result
	''' sets as far as this contract shows.
	''' </summary>
	Function GetRecordCount(ByVal enabledUsersOnly As Boolean) As Integer
	Function FillPage(ByVal dataSet As dpPractitionerListDataSet, ByVal enabledUsersOnly As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpPractitionerListDataSet, ByVal enabledUsersOnly As Boolean) As Integer
End Interface

''' <summary>
''' Unlike the other two readers with Close, this one has Order but no Filter, and its Open takes
''' the same flag as the practitioner adapter above.
''' </summary>
Public Interface IdpPractitionerListDataReader
	Function Open(ByVal enabledUsersOnly As Boolean) As System.Data.IDataReader
	Sub Close()
	Property Order As System.Collections.ArrayList
End Interface

''' <summary>
''' Date-range overloads plus all three shaping properties.
''' </summary>
Public Interface IdpPsych_MHS_ProgressReportDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Property Filter As String
End Interface

Public Interface IdpReferralListDataAdapter
	Function FillPage(ByVal dataSet As dpReferralListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpReferralListDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As dpReferralListDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpReferralListDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Inherits IDataAdapter, adds Transaction, and fills a ContactsDataSet.
''' </summary>
Public Interface IdpSMSResultsDataAdapter
    Inherits System.Data.IDataAdapter
    Property Transaction() As System.Data.IDbTransaction
	Function FillPage(ByVal dataSet As ContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As ContactsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' Two adjacent DateTimes: contactDate first, then reminderAppointmentDate. Reversing them
	''' compiles.
	''' </summary>
	Function GetRecordCount(ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime) As Integer
	Function FillPage(ByVal dataSet As ContactsDataSet, ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As ContactsDataSet, ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime) As Integer
End Interface

Public Interface IdpSaleableItemsDataAdapter
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpSaleableItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpSaleableItemsDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Inherits IDataAdapter and takes no query arguments, so Filter is its only narrowing input.
''' </summary>
Public Interface IdpThirdPartyBillersDataAdapter
    Inherits System.Data.IDataAdapter
	Function GetRecordCount() As Integer
	Function FillPage(ByVal dataSet As dpThirdPartyBillersDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpThirdPartyBillersDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Keyed by clientGUID, with Filter as the extra narrowing input.
''' </summary>
Public Interface IdpTransactionsByClientGUIDDataAdapter
	Function FillPage(ByVal dataSet As dpTransactionsByClientGUIDDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpTransactionsByClientGUIDDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal clientGUID As Guid) As Integer
	Function FillPage(ByVal dataSet As dpTransactionsByClientGUIDDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpTransactionsByClientGUIDDataSet, ByVal clientGUID As Guid) As Integer
	Property Filter As String
End Interface

Public Interface IdpTransactionsByStartDateEndDateDataAdapter
	Function FillPage(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	''' <summary>
	''' Takes the TransactionType enum declared below. Because an enum parameter accepts any
	''' converted Integer, a value outside its four members still compiles when passed through
	''' CType.
	''' </summary>
	Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType) As Integer
	Function FillPage(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpTransactionsByStartDateEndDateDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal transactionTypeID As TransactionType) As Integer
End Interface

''' <summary>
''' Same members as the practitioner list adapter, keyed by the same Boolean flag but filling
''' dpUserListDataSet.
''' </summary>
Public Interface IdpUserListDataAdapter
	Function FillPage(ByVal dataSet As dpUserListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpUserListDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal enabledUsersOnly As Boolean) As Integer
	Function FillPage(ByVal dataSet As dpUserListDataSet, ByVal enabledUsersOnly As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpUserListDataSet, ByVal enabledUsersOnly As Boolean) As Integer
End Interface

''' <summary>
''' Keyed by an Integer userID, with Transaction, Order and Filter.
''' </summary>
Public Interface IdpUserPasswordDataAdapter
    Property Transaction() As System.Data.IDbTransaction
    Property Order() As System.Collections.ArrayList
	Function FillPage(ByVal dataSet As dpUserPasswordDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpUserPasswordDataSet) As Integer
	Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
	Function GetRecordCount(ByVal userID As Integer) As Integer
	Function FillPage(ByVal dataSet As dpUserPasswordDataSet, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
	Function Fill(ByVal dataSet As dpUserPasswordDataSet, ByVal userID As Integer) As Integer
	Property Filter As String
End Interface

''' <summary>
''' Like the consultation items reader, it has Filter and Order as properties and a Close paired
''' with Open. Here Open also takes the userID.
''' </summary>
Public Interface IdpUserPasswordDataReader
	Function Open(ByVal userID As Integer) As System.Data.IDataReader
	Sub Close()
	Property Order As System.Collections.ArrayList
	Property Filter As String
End Interface

''' <summary>
''' Declares no Close. The returned IDataReader has its own Close and is IDisposable, so a Using
''' block around the result is how its lifetime can be ended.
''' </summary>
Public Interface IvwAvailableCalendarsDataReader
	Function OpenByUserID(ByVal userID As Integer) As System.Data.IDataReader
End Interface

''' <summary>
''' Every member has an explicit value, so moving lines around changes nothing. Renumbering a member
''' changes the meaning of any integer already held for it. Values run from 0 to 12, then jump to
''' SMSReply at 100.
''' </summary>
Public Enum SMSResultCode
	''' <summary>
	''' Members are not listed in numeric order: 5 and 6 come first, 7 comes after 9, and 8 comes
	''' before both. The number after each equals sign is what counts, not the position in the list.
	''' </summary>
	ErrorWithMessage = 5
	Cancelled = 6
	''' <summary>
	''' Zero is the value every SMSResultCode field or variable holds until assigned. Code that
	''' never sets a result therefore reads back Unknown.
	''' </summary>
	Unknown = 0
	MessageUnknown = 1
	MessageQueued = 2
	Delivered = 3
	Received = 4
	AllOK = 8
	RoutingError = 9
	ErrorDeliveringMessage = 7
	MessageExpired = 10
	MessageQueuedForLaterDelivery = 11
	''' <summary>
	''' A message the practice counts as sent, whose result is not asked for again.
	''' </summary>
	Considered_Sent = 12
	''' <summary>
	''' CType converts any Integer to this enum without error, for example 13, which has no member.
	''' ToString then gives "13", and [Enum].IsDefined is the check that tells such values apart
	''' from named ones.
	''' </summary>
	SMSReply = 100
End Enum

#Region "DataPort Enums"
''' <summary>
''' Unlike SMSResultCode, these members have no explicit values, so they take 0 to 3 in listed
''' order. Inserting or reordering a member changes the number of every member after it.
''' </summary>
Public Enum TransactionType
	''' <summary>
	''' All is 0, the value any TransactionType field or argument holds until assigned.
	''' </summary>
	All
	Payment
	''' <summary>
	''' Invoice is 2 because it is the third member. Moving it changes that number.
	''' </summary>
	Invoice
	' No transaction: the invoice screens open with nothing selected.
	None
End Enum
#End Region

End Namespace
