' Declares the contracts the program uses to move rows between the database and typed DataSets,
' one adapter interface per table or report. The table adapters share a shape: a count and a page
' fill to browse in chunks, a whole-table Fill, and a single-key Fill, with Update taking a
' general DataSet to write changes back. Many add foreign-key variants as count, page and
' full-fill triplets over the same key. The report and print adapters ("dp" and "Print" names)
' carry a String Filter and date- or key-bound fills and declare no Update. The two reader
' interfaces hand back a live IDataReader instead of filling a DataSet.
Namespace MPBF

    ''' <summary>
    ''' Inherits IDataAdapter, so an implementer also has to supply that interface's standard
    ''' members (FillSchema, GetFillParameters and the mapping properties), and an instance can be
    ''' passed wherever an IDataAdapter is expected. Lookup keys are mixed: the health fund filter
    ''' takes a Guid, while the location and user filters take Integers.
    ''' </summary>
    Public Interface IProviderDetailsDataAdapter
        Inherits System.Data.IDataAdapter
        
        ''' <summary>
        ''' Takes the base DataSet rather than ProviderDetailsDataSet, so any DataSet compiles here.
        ''' Which tables and rows inside it get written depends on the implementation, and the
        ''' Integer result is the count it reports.
        ''' </summary>
        Function Update(dataSet As DataSet) As Integer
        
        ''' <summary>
        ''' Pairs with FillPage: the count gives the total a pager divides by maxRows. For example,
        ''' a count of 45 with maxRows 20 needs three pages. If startRow counts from zero, those
        ''' pages begin at 0, 20 and 40.
        ''' </summary>
        Function GetRecordCount() As Integer
        
        ''' <summary>
        ''' Fills at most maxRows rows beginning at startRow into the typed set, and returns an
        ''' Integer. For a consistent pager, use the same table and criteria as the matching
        ''' GetRecordCount.
        ''' </summary>
        Function FillPage(dataSet As ProviderDetailsDataSet, startRow As Integer, maxRows As Integer) As Integer
        
        ''' <summary>
        ''' VB picks between this overload and Fill(ProviderDetailsDataSet) by the argument's
        ''' declared type at compile time. A variable declared As DataSet binds here even when it
        ''' holds a ProviderDetailsDataSet.
        ''' </summary>
        Function Fill(dataSet As DataSet) As Integer
        
        ''' <summary>
        ''' The start of the health fund triplet: count, page and full fill all take the same Guid.
        ''' Keep the Guid identical across the count and page calls, or the page totals will not
        ''' match the rows fetched.
        ''' </summary>
        Function GetRecordCountByHealthFundGUID(healthFundGUID As Guid) As Integer
        
        Function FillPageByHealthFundGUID(dataSet As ProviderDetailsDataSet, healthFundGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        
        Function FillByHealthFundGUID(dataSet As ProviderDetailsDataSet, healthFundGUID As Guid) As Integer
        
        ''' <summary>
        ''' The location filter uses an Integer key, unlike the Guid key used for health funds
        ''' above.
        ''' </summary>
        Function GetRecordCountByLocationID(locationID As Integer) As Integer
        
        Function FillPageByLocationID(dataSet As ProviderDetailsDataSet, locationID As Integer, startRow As Integer, maxRows As Integer) As Integer
        
        Function FillByLocationID(dataSet As ProviderDetailsDataSet, locationID As Integer) As Integer
        
        ''' <summary>
        ''' Filters by userID, an Integer. On IUsersDataAdapter, a method of the same name returns
        ''' Boolean instead, so the two FillByUserID calls are not interchangeable.
        ''' </summary>
        Function GetRecordCountByUserID(userID As Integer) As Integer
        
        Function FillPageByUserID(dataSet As ProviderDetailsDataSet, userID As Integer, startRow As Integer, maxRows As Integer) As Integer
        
        Function FillByUserID(dataSet As ProviderDetailsDataSet, userID As Integer) As Integer
        
        ''' <summary>
        ''' This takes the same arguments as Fill(dataSet, providerDetailsGUID) below but returns a
        ''' Boolean where that overload returns an Integer. Choose by whether the caller needs a
        ''' yes/no or a count.
        ''' </summary>
        Function FillByProviderDetailsGUID(dataSet As ProviderDetailsDataSet, providerDetailsGUID As Guid) As Boolean
        
        Function Fill(dataSet As ProviderDetailsDataSet) As Integer
        
        Function Fill(dataSet As ProviderDetailsDataSet, providerDetailsGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Unlike IProviderDetailsDataAdapter, this interface does not inherit IDataAdapter. A
    ''' reference typed as ISupplementsDataAdapter exposes only the members listed here and cannot
    ''' be passed directly where an IDataAdapter is required.
    ''' </summary>
    Public Interface ISupplementsDataAdapter
        
        Function Update(dataSet As DataSet) As Integer
        
        Function GetRecordCount() As Integer
        
        Function FillPage(dataSet As SupplementsDataSet, startRow As Integer, maxRows As Integer) As Integer
        
        Function Fill(dataSet As DataSet) As Integer
        
        ''' <summary>
        ''' The single-key lookup is by Guid. Fill(dataSet, supplementGUID) takes the same key but
        ''' reports an Integer instead of a Boolean.
        ''' </summary>
        Function FillBySupplementGUID(dataSet As SupplementsDataSet, supplementGUID As Guid) As Boolean
        
        Function Fill(dataSet As SupplementsDataSet) As Integer
        
        Function Fill(dataSet As SupplementsDataSet, supplementGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Combines IDataAdapter inheritance with a Transaction property. All three foreign-key filters
    ''' take Guids, and the primary lookup also uses a Guid (invoiceItemGUID).
    ''' </summary>
    Public Interface IInvoicesItemsDataAdapter
        Inherits System.Data.IDataAdapter
        ''' <summary>
        ''' A read-write IDbTransaction on the adapter. A caller holding one transaction can assign
        ''' it here and to the other adapters that declare the same property; how it is applied to
        ''' commands depends on the implementation.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As InvoicesItemsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' The GL triplet: count, page and full fill all filter on the same gLGUID.
        ''' </summary>
        Function GetRecordCountByGLGUID(gLGUID As Guid) As Integer
        Function FillPageByGLGUID(dataSet As InvoicesItemsDataSet, gLGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByGLGUID(dataSet As InvoicesItemsDataSet, gLGUID As Guid) As Integer
        Function GetRecordCountByItemGUID(itemGUID As Guid) As Integer
        Function FillPageByItemGUID(dataSet As InvoicesItemsDataSet, itemGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByItemGUID(dataSet As InvoicesItemsDataSet, itemGUID As Guid) As Integer
        ''' <summary>
        ''' This Guid filter is invoiceItemAppointmentGUID and returns Integer counts.
        ''' FillByInvoiceItemGUID, just below, is a different key with a Boolean result, so the
        ''' near-identical names must not be swapped.
        ''' </summary>
        Function GetRecordCountByInvoiceItemAppointmentGUID(invoiceItemAppointmentGUID As Guid) As Integer
        Function FillPageByInvoiceItemAppointmentGUID(dataSet As InvoicesItemsDataSet, invoiceItemAppointmentGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByInvoiceItemAppointmentGUID(dataSet As InvoicesItemsDataSet, invoiceItemAppointmentGUID As Guid) As Integer
        ''' <summary>
        ''' The primary-key lookup for this table. The result is Boolean, whereas the overload
        ''' Fill(dataSet, invoiceItemGUID) returns an Integer.
        ''' </summary>
        Function FillByInvoiceItemGUID(dataSet As InvoicesItemsDataSet, invoiceItemGUID As Guid) As Boolean
        Function Fill(dataSet As InvoicesItemsDataSet) As Integer
        Function Fill(dataSet As InvoicesItemsDataSet, invoiceItemGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Declares Transaction but does not inherit IDataAdapter, so it can share a caller's
    ''' transaction without exposing the IDataAdapter members.
    ''' </summary>
    Public Interface IItemsDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ItemsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' Filters items by their account Guid, in the usual count, page and fill triplet.
        ''' </summary>
        Function GetRecordCountByAccountGUID(accountGUID As Guid) As Integer
        Function FillPageByAccountGUID(dataSet As ItemsDataSet, accountGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByAccountGUID(dataSet As ItemsDataSet, accountGUID As Guid) As Integer
        Function FillByItemGUID(dataSet As ItemsDataSet, itemGUID As Guid) As Boolean
        Function Fill(dataSet As ItemsDataSet) As Integer
        Function Fill(dataSet As ItemsDataSet, itemGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by an Integer letterID, with no foreign-key filters and no
    ''' Transaction.
    ''' </summary>
    Public Interface ILettersDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As LettersDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' FillByLetterID and Fill(dataSet, letterID) take identical arguments. Only their return
        ''' types, Boolean and Integer, separate them.
        ''' </summary>
        Function FillByLetterID(dataSet As LettersDataSet, letterID As Integer) As Boolean
        Function Fill(dataSet As LettersDataSet) As Integer
        Function Fill(dataSet As LettersDataSet, letterID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Has a Transaction and a postcode Guid filter, while locations themselves are looked up by an
    ''' Integer locationID.
    ''' </summary>
    Public Interface ILocationsDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As LocationsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' Filters locations by postcodeGUID, the same Guid that IPostcodeDataAdapter uses as its
        ''' own primary key.
        ''' </summary>
        Function GetRecordCountByPostcodeGUID(postcodeGUID As Guid) As Integer
        Function FillPageByPostcodeGUID(dataSet As LocationsDataSet, postcodeGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByPostcodeGUID(dataSet As LocationsDataSet, postcodeGUID As Guid) As Integer
        Function FillByLocationID(dataSet As LocationsDataSet, locationID As Integer) As Boolean
        Function Fill(dataSet As LocationsDataSet) As Integer
        Function Fill(dataSet As LocationsDataSet, locationID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by an Integer maintenanceItemID.
    ''' </summary>
    Public Interface IMaintenanceItemsDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As MaintenanceItemsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByMaintenanceItemID(dataSet As MaintenanceItemsDataSet, maintenanceItemID As Integer) As Boolean
        Function Fill(dataSet As MaintenanceItemsDataSet) As Integer
        Function Fill(dataSet As MaintenanceItemsDataSet, maintenanceItemID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter and adds Transaction, but has no foreign-key filters. Lookup is by
    ''' Guid only.
    ''' </summary>
    Public Interface IMaritalStatusDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As MaritalStatusDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByMaritalStatusGUID(dataSet As MaritalStatusDataSet, maritalStatusGUID As Guid) As Boolean
        Function Fill(dataSet As MaritalStatusDataSet) As Integer
        Function Fill(dataSet As MaritalStatusDataSet, maritalStatusGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter but declares no Transaction property. Lookup is by Guid.
    ''' </summary>
    Public Interface IMedicalConditionsDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As MedicalConditionsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByMedicalConditionGUID(dataSet As MedicalConditionsDataSet, medicalConditionGUID As Guid) As Boolean
        Function Fill(dataSet As MedicalConditionsDataSet) As Integer
        Function Fill(dataSet As MedicalConditionsDataSet, medicalConditionGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by medicationGUID, with neither IDataAdapter inheritance nor
    ''' Transaction.
    ''' </summary>
    Public Interface IMedicationsDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As MedicationsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByMedicationGUID(dataSet As MedicationsDataSet, medicationGUID As Guid) As Boolean
        Function Fill(dataSet As MedicationsDataSet) As Integer
        Function Fill(dataSet As MedicationsDataSet, medicationGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter and has Transaction. Beyond the userID filter, it offers four nested
    ''' recipient filters, each a count, page and fill triplet. Going down the list, each one drops
    ''' the last criterion of the one before.
    ''' </summary>
    Public Interface INotesDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As NotesDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' userID and sendToUserID are separate Integer filters. Passing the same number to both
        ''' families can select different rows.
        ''' </summary>
        Function GetRecordCountByUserID(userID As Integer) As Integer
        Function FillPageByUserID(dataSet As NotesDataSet, userID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillByUserID(dataSet As NotesDataSet, userID As Integer) As Integer
        ''' <summary>
        ''' The narrowest filter: recipient, acknowledged flag, popup flag and noteDate together.
        ''' The Booleans are non-nullable, so one value must be chosen for each. To ignore a flag,
        ''' use a shorter variant below.
        ''' </summary>
        Function GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(sendToUserID As Integer, userAcknowledged As Boolean, sendAsPopup As Boolean, noteDate As Date) As Integer
        Function FillPageBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(dataSet As NotesDataSet, sendToUserID As Integer, userAcknowledged As Boolean, sendAsPopup As Boolean, noteDate As Date, startRow As Integer, maxRows As Integer) As Integer
        Function FillBySendToUserIDUserAcknowledgedSendAsPopupNoteDate(dataSet As NotesDataSet, sendToUserID As Integer, userAcknowledged As Boolean, sendAsPopup As Boolean, noteDate As Date) As Integer
        ''' <summary>
        ''' The same filter as above without noteDate, so notes of any date match the recipient and
        ''' both flags.
        ''' </summary>
        Function GetRecordCountBySendToUserIDUserAcknowledgedSendAsPopup(sendToUserID As Integer, userAcknowledged As Boolean, sendAsPopup As Boolean) As Integer
        Function FillPageBySendToUserIDUserAcknowledgedSendAsPopup(dataSet As NotesDataSet, sendToUserID As Integer, userAcknowledged As Boolean, sendAsPopup As Boolean, startRow As Integer, maxRows As Integer) As Integer
        Function FillBySendToUserIDUserAcknowledgedSendAsPopup(dataSet As NotesDataSet, sendToUserID As Integer, userAcknowledged As Boolean, sendAsPopup As Boolean) As Integer
        ''' <summary>
        ''' Drops the popup flag as well, leaving only the recipient and acknowledged state.
        ''' </summary>
        Function GetRecordCountBySendToUserIDUserAcknowledged(sendToUserID As Integer, userAcknowledged As Boolean) As Integer
        Function FillPageBySendToUserIDUserAcknowledged(dataSet As NotesDataSet, sendToUserID As Integer, userAcknowledged As Boolean, startRow As Integer, maxRows As Integer) As Integer
        Function FillBySendToUserIDUserAcknowledged(dataSet As NotesDataSet, sendToUserID As Integer, userAcknowledged As Boolean) As Integer
        ''' <summary>
        ''' Recipient only: the broadest of the four nested filters.
        ''' </summary>
        Function GetRecordCountBySendToUserID(sendToUserID As Integer) As Integer
        Function FillPageBySendToUserID(dataSet As NotesDataSet, sendToUserID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillBySendToUserID(dataSet As NotesDataSet, sendToUserID As Integer) As Integer
        ''' <summary>
        ''' The primary-key lookup by noteGUID, reporting Boolean. Fill(dataSet, noteGUID) reports
        ''' an Integer for the same key.
        ''' </summary>
        Function FillByNoteGUID(dataSet As NotesDataSet, noteGUID As Guid) As Boolean
        Function Fill(dataSet As NotesDataSet) As Integer
        Function Fill(dataSet As NotesDataSet, noteGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by an Integer nutrientID.
    ''' </summary>
    Public Interface INutrientsDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As NutrientsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByNutrientID(dataSet As NutrientsDataSet, nutrientID As Integer) As Boolean
        Function Fill(dataSet As NutrientsDataSet) As Integer
        Function Fill(dataSet As NutrientsDataSet, nutrientID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by occupationGUID.
    ''' </summary>
    Public Interface IOccupationsDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As OccupationsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByOccupationGUID(dataSet As OccupationsDataSet, occupationGUID As Guid) As Boolean
        Function Fill(dataSet As OccupationsDataSet) As Integer
        Function Fill(dataSet As OccupationsDataSet, occupationGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by paymentTypeGUID.
    ''' </summary>
    Public Interface IPaymentTypesDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As PaymentTypesDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByPaymentTypeGUID(dataSet As PaymentTypesDataSet, paymentTypeGUID As Guid) As Boolean
        Function Fill(dataSet As PaymentTypesDataSet) As Integer
        Function Fill(dataSet As PaymentTypesDataSet, paymentTypeGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Has Transaction and two Guid filters: by owning client and by phone type. The phone type
    ''' filter shares its key with IPhoneTypeDataAdapter's primary key.
    ''' </summary>
    Public Interface IPhoneDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As PhoneDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCountByClientGUID(clientGUID As Guid) As Integer
        Function FillPageByClientGUID(dataSet As PhoneDataSet, clientGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByClientGUID(dataSet As PhoneDataSet, clientGUID As Guid) As Integer
        Function GetRecordCountByPhoneTypeGUID(phoneTypeGUID As Guid) As Integer
        Function FillPageByPhoneTypeGUID(dataSet As PhoneDataSet, phoneTypeGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByPhoneTypeGUID(dataSet As PhoneDataSet, phoneTypeGUID As Guid) As Integer
        Function FillByPhoneGUID(dataSet As PhoneDataSet, phoneGUID As Guid) As Boolean
        Function Fill(dataSet As PhoneDataSet) As Integer
        Function Fill(dataSet As PhoneDataSet, phoneGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' The lookup table for phone types, keyed by the same Guid that IPhoneDataAdapter filters on.
    ''' </summary>
    Public Interface IPhoneTypeDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As PhoneTypeDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByPhoneTypeGUID(dataSet As PhoneTypeDataSet, phoneTypeGUID As Guid) As Boolean
        Function Fill(dataSet As PhoneTypeDataSet) As Integer
        Function Fill(dataSet As PhoneTypeDataSet, phoneTypeGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Postcodes are keyed by Guid but filtered by an Integer stateID, which is the key type
    ''' IStateRegionDataAdapter uses.
    ''' </summary>
    Public Interface IPostcodeDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As PostcodeDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' FillByStateID here returns an Integer and can yield many postcodes.
        ''' IStateRegionDataAdapter has a FillByStateID that returns Boolean.
        ''' </summary>
        Function GetRecordCountByStateID(stateID As Integer) As Integer
        Function FillPageByStateID(dataSet As PostcodeDataSet, stateID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillByStateID(dataSet As PostcodeDataSet, stateID As Integer) As Integer
        Function FillByPostcodeGUID(dataSet As PostcodeDataSet, postcodeGUID As Guid) As Boolean
        Function Fill(dataSet As PostcodeDataSet) As Integer
        Function Fill(dataSet As PostcodeDataSet, postcodeGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by an Integer practitionerTypeID.
    ''' </summary>
    Public Interface IPractitionerTypesDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As PractitionerTypesDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByPractitionerTypeID(dataSet As PractitionerTypesDataSet, practitionerTypeID As Integer) As Boolean
        Function Fill(dataSet As PractitionerTypesDataSet) As Integer
        Function Fill(dataSet As PractitionerTypesDataSet, practitionerTypeID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter without Transaction. Of its four filters, insuranceTypeID is an
    ''' Integer and the client, referrer and referral reason filters are Guids.
    ''' </summary>
    Public Interface IReferralDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ReferralDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCountByInsuranceTypeID(insuranceTypeID As Integer) As Integer
        Function FillPageByInsuranceTypeID(dataSet As ReferralDataSet, insuranceTypeID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillByInsuranceTypeID(dataSet As ReferralDataSet, insuranceTypeID As Integer) As Integer
        Function GetRecordCountByClientGUID(clientGUID As Guid) As Integer
        Function FillPageByClientGUID(dataSet As ReferralDataSet, clientGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByClientGUID(dataSet As ReferralDataSet, clientGUID As Guid) As Integer
        ''' <summary>
        ''' Filters referrals by referrerGUID, the key IReferrersDataAdapter uses for single-row
        ''' lookup.
        ''' </summary>
        Function GetRecordCountByReferrerGUID(referrerGUID As Guid) As Integer
        Function FillPageByReferrerGUID(dataSet As ReferralDataSet, referrerGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByReferrerGUID(dataSet As ReferralDataSet, referrerGUID As Guid) As Integer
        Function GetRecordCountByReferralReasonGUID(referralReasonGUID As Guid) As Integer
        Function FillPageByReferralReasonGUID(dataSet As ReferralDataSet, referralReasonGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByReferralReasonGUID(dataSet As ReferralDataSet, referralReasonGUID As Guid) As Integer
        Function FillByReferralGUID(dataSet As ReferralDataSet, referralGUID As Guid) As Boolean
        Function Fill(dataSet As ReferralDataSet) As Integer
        Function Fill(dataSet As ReferralDataSet, referralGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter and adds Transaction. Lookup is by referralReasonGUID, the same Guid
    ''' IReferralDataAdapter filters on.
    ''' </summary>
    Public Interface IReferralReasonDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ReferralReasonDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByReferralReasonGUID(dataSet As ReferralReasonDataSet, referralReasonGUID As Guid) As Boolean
        Function Fill(dataSet As ReferralReasonDataSet) As Integer
        Function Fill(dataSet As ReferralReasonDataSet, referralReasonGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by referralSourceGUID, which IReferrersDataAdapter also uses as
    ''' a filter.
    ''' </summary>
    Public Interface IReferralSourceDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ReferralSourceDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByReferralSourceGUID(dataSet As ReferralSourceDataSet, referralSourceGUID As Guid) As Boolean
        Function Fill(dataSet As ReferralSourceDataSet) As Integer
        Function Fill(dataSet As ReferralSourceDataSet, referralSourceGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Three Guid filters in triplets, for postcode, title and referral source, plus a Guid primary
    ''' lookup.
    ''' </summary>
    Public Interface IReferrersDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ReferrersDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCountByReferrerPostcodeGUID(referrerPostcodeGUID As Guid) As Integer
        Function FillPageByReferrerPostcodeGUID(dataSet As ReferrersDataSet, referrerPostcodeGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByReferrerPostcodeGUID(dataSet As ReferrersDataSet, referrerPostcodeGUID As Guid) As Integer
        Function GetRecordCountByReferrerTitleGUID(referrerTitleGUID As Guid) As Integer
        Function FillPageByReferrerTitleGUID(dataSet As ReferrersDataSet, referrerTitleGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByReferrerTitleGUID(dataSet As ReferrersDataSet, referrerTitleGUID As Guid) As Integer
        Function GetRecordCountByReferralSourceGUID(referralSourceGUID As Guid) As Integer
        Function FillPageByReferralSourceGUID(dataSet As ReferrersDataSet, referralSourceGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByReferralSourceGUID(dataSet As ReferrersDataSet, referralSourceGUID As Guid) As Integer
        Function FillByReferrerGUID(dataSet As ReferrersDataSet, referrerGUID As Guid) As Boolean
        Function Fill(dataSet As ReferrersDataSet) As Integer
        Function Fill(dataSet As ReferrersDataSet, referrerGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by an Integer serveFrequencyID.
    ''' </summary>
    Public Interface IServeFrequencyDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ServeFrequencyDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByServeFrequencyID(dataSet As ServeFrequencyDataSet, serveFrequencyID As Integer) As Boolean
        Function Fill(dataSet As ServeFrequencyDataSet) As Integer
        Function Fill(dataSet As ServeFrequencyDataSet, serveFrequencyID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Serve sizes are keyed by an Integer serveSizeID but filtered by a String foodID.
    ''' </summary>
    Public Interface IServeSizeDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As ServeSizeDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' foodID is a String here rather than an Integer or Guid. Callers pass text, and that same
        ''' text must be used across the count and page calls.
        ''' </summary>
        Function GetRecordCountByFoodID(foodID As String) As Integer
        Function FillPageByFoodID(dataSet As ServeSizeDataSet, foodID As String, startRow As Integer, maxRows As Integer) As Integer
        Function FillByFoodID(dataSet As ServeSizeDataSet, foodID As String) As Integer
        Function FillByServeSizeID(dataSet As ServeSizeDataSet, serveSizeID As Integer) As Boolean
        Function Fill(dataSet As ServeSizeDataSet) As Integer
        Function Fill(dataSet As ServeSizeDataSet, serveSizeID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' A plain table contract keyed by snippetGUID.
    ''' </summary>
    Public Interface ISnippetsDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As SnippetsDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillBySnippetGUID(dataSet As SnippetsDataSet, snippetGUID As Guid) As Boolean
        Function Fill(dataSet As SnippetsDataSet) As Integer
        Function Fill(dataSet As SnippetsDataSet, snippetGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' States are keyed by an Integer stateID.
    ''' </summary>
    Public Interface IStateRegionDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As StateRegionDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' Here FillByStateID is a single-row lookup returning Boolean. On IPostcodeDataAdapter,
        ''' the same name is a filter returning an Integer.
        ''' </summary>
        Function FillByStateID(dataSet As StateRegionDataSet, stateID As Integer) As Boolean
        Function Fill(dataSet As StateRegionDataSet) As Integer
        Function Fill(dataSet As StateRegionDataSet, stateID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter and adds Transaction. Sync groups are keyed by Integer.
    ''' </summary>
    Public Interface ISyncGroupDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As SyncGroupDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillBySyncGroupID(dataSet As SyncGroupDataSet, syncGroupID As Integer) As Boolean
        Function Fill(dataSet As SyncGroupDataSet) As Integer
        Function Fill(dataSet As SyncGroupDataSet, syncGroupID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter without Transaction. Sync tables can be filtered by the Integer
    ''' syncGroupID that ISyncGroupDataAdapter uses as its key.
    ''' </summary>
    Public Interface ISyncTableDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As SyncTableDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCountBySyncGroupID(syncGroupID As Integer) As Integer
        Function FillPageBySyncGroupID(dataSet As SyncTableDataSet, syncGroupID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillBySyncGroupID(dataSet As SyncTableDataSet, syncGroupID As Integer) As Integer
        Function FillBySyncTableID(dataSet As SyncTableDataSet, syncTableID As Integer) As Boolean
        Function Fill(dataSet As SyncTableDataSet) As Integer
        Function Fill(dataSet As SyncTableDataSet, syncTableID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Inherits IDataAdapter, with no filters or Transaction. Lookup is by Integer
    ''' templateVariableID.
    ''' </summary>
    Public Interface ITemplateVariablesDataAdapter
        Inherits System.Data.IDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As TemplateVariablesDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByTemplateVariableID(dataSet As TemplateVariablesDataSet, templateVariableID As Integer) As Boolean
        Function Fill(dataSet As TemplateVariablesDataSet) As Integer
        Function Fill(dataSet As TemplateVariablesDataSet, templateVariableID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Templates are keyed by Integer and filtered by an Integer contactTypeID.
    ''' </summary>
    Public Interface ITemplatesDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As TemplatesDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCountByContactTypeID(contactTypeID As Integer) As Integer
        Function FillPageByContactTypeID(dataSet As TemplatesDataSet, contactTypeID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillByContactTypeID(dataSet As TemplatesDataSet, contactTypeID As Integer) As Integer
        Function FillByTemplateID(dataSet As TemplatesDataSet, templateID As Integer) As Boolean
        Function Fill(dataSet As TemplatesDataSet) As Integer
        Function Fill(dataSet As TemplatesDataSet, templateID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' Has Transaction without IDataAdapter inheritance. Titles are keyed by Guid, the type that
    ''' userTitleGUID and referrerTitleGUID elsewhere take.
    ''' </summary>
    Public Interface ITitlesDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As TitlesDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function FillByTitleGUID(dataSet As TitlesDataSet, titleGUID As Guid) As Boolean
        Function Fill(dataSet As TitlesDataSet) As Integer
        Function Fill(dataSet As TitlesDataSet, titleGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Filtered by an Integer accessLevelID and a Guid userTitleGUID. Users themselves are keyed by
    ''' Integer.
    ''' </summary>
    Public Interface IUsersDataAdapter
        Function Update(dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(dataSet As UsersDataSet, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCountByAccessLevelID(accessLevelID As Integer) As Integer
        Function FillPageByAccessLevelID(dataSet As UsersDataSet, accessLevelID As Integer, startRow As Integer, maxRows As Integer) As Integer
        Function FillByAccessLevelID(dataSet As UsersDataSet, accessLevelID As Integer) As Integer
        Function GetRecordCountByUserTitleGUID(userTitleGUID As Guid) As Integer
        Function FillPageByUserTitleGUID(dataSet As UsersDataSet, userTitleGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function FillByUserTitleGUID(dataSet As UsersDataSet, userTitleGUID As Guid) As Integer
        ''' <summary>
        ''' Returns Boolean, unlike the Integer-returning FillByUserID on
        ''' IProviderDetailsDataAdapter and the FillByUserID on INotesDataAdapter.
        ''' </summary>
        Function FillByUserID(dataSet As UsersDataSet, userID As Integer) As Boolean
        Function Fill(dataSet As UsersDataSet) As Integer
        Function Fill(dataSet As UsersDataSet, userID As Integer) As Integer
    End Interface

    ''' <summary>
    ''' A read-side report contract with no Update and no parameterless count. The only count takes
    ''' a date range, so paging through the unbounded Fill and FillPage has no matching total here.
    ''' </summary>
    Public Interface IdpAppointmentsDataAdapter
        'Appointments
        Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer
        ''' <summary>
        ''' An untyped FillPage overload alongside the typed one. VB chooses between them by the
        ''' argument's declared type, as with Fill.
        ''' </summary>
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' The count takes the same startDate and endDate as the ranged FillPage and Fill below.
        ''' Pass identical dates to all three so that the pages add up to the count.
        ''' </summary>
        Function GetRecordCount(startDate As Date, endDate As Date) As Integer
        Function FillPage(dataSet As AppointmentsDataSet, startDate As Date, endDate As Date, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As AppointmentsDataSet, startDate As Date, endDate As Date) As Integer
        ''' <summary>
        ''' Filter is a String property, not a parameter, so any effect it has comes from what is
        ''' set on the instance, not from the Fill arguments.
        ''' </summary>
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Fills the same AppointmentsDataSet type as IdpAppointmentsDataAdapter, but bounds it by a
    ''' single appointmentDate rather than a range. Unlike that interface, it inherits IDataAdapter
    ''' and has Transaction.
    ''' </summary>
    Public Interface IdpAppointmentRemindersAllDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        ''' <summary>
        ''' The count for one date, to pair with FillPage(dataSet, appointmentDate, startRow,
        ''' maxRows) when paging.
        ''' </summary>
        Function GetRecordCount(appointmentDate As Date) As Integer
        Function FillPage(dataSet As AppointmentsDataSet, appointmentDate As Date, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As AppointmentsDataSet, appointmentDate As Date) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Bound by both an Integer practitionerID and a single date. The count, page and fill
    ''' overloads all take that pair.
    ''' </summary>
    Public Interface IdpAppointmentsByPractitionerDateDataAdapter
        Function FillPage(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(practitionerID As Integer, appointmentDate As Date) As Integer
        Function FillPage(dataSet As dpAppointmentsByPractitionerDateDataSet, practitionerID As Integer, appointmentDate As Date, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As dpAppointmentsByPractitionerDateDataSet, practitionerID As Integer, appointmentDate As Date) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Bound by a date range like IdpAppointmentsDataAdapter, but fills its own summary DataSet
    ''' type.
    ''' </summary>
    Public Interface IdpAppointmentSummaryReportDataAdapter
        Function FillPage(ByVal dataSet As dpAppointmentSummaryReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As dpAppointmentSummaryReportDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(startDate As Date, endDate As Date) As Integer
        Function FillPage(dataSet As dpAppointmentSummaryReportDataSet, startDate As Date, endDate As Date, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As dpAppointmentSummaryReportDataSet, startDate As Date, endDate As Date) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' The only report contract here with a parameterless GetRecordCount and no keyed overloads.
    ''' Its unbounded FillPage therefore has a matching total.
    ''' </summary>
    Public Interface IdpAccountItemsDataAdapter
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As dpAccountItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As dpAccountItemsDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Bound by gLGUID. The count, page and fill all take it, and there is no Update.
    ''' </summary>
    Public Interface IPaymentPrintDataAdapter
        Function FillPage(ByVal dataSet As PaymentPrintDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As PaymentPrintDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(gLGUID As Guid) As Integer
        Function FillPage(dataSet As PaymentPrintDataSet, gLGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As PaymentPrintDataSet, gLGUID As Guid) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' The same shape and gLGUID key as IPaymentPrintDataAdapter, but it fills
    ''' PaymentPrint_PayOnlyDataSet. The two are not interchangeable at compile time.
    ''' </summary>
    Public Interface IPaymentPrint_PayOnlyDataAdapter
        Function FillPage(ByVal dataSet As PaymentPrint_PayOnlyDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As PaymentPrint_PayOnlyDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(gLGUID As Guid) As Integer
        Function FillPage(dataSet As PaymentPrint_PayOnlyDataSet, gLGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As PaymentPrint_PayOnlyDataSet, gLGUID As Guid) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Invoice printing bound by gLGUID, the same key type as the payment print contracts.
    ''' </summary>
    Public Interface IInvoicePrintDataAdapter
        Function FillPage(ByVal dataSet As InvoicePrintDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As InvoicePrintDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(gLGUID As Guid) As Integer
        Function FillPage(dataSet As InvoicePrintDataSet, gLGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As InvoicePrintDataSet, gLGUID As Guid) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Shares the invoice print shape, but the key is appointmentGUID rather than gLGUID.
    ''' </summary>
    Public Interface IInvoicePrint8DataAdapter
        Function FillPage(ByVal dataSet As InvoicePrint8DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As InvoicePrint8DataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(appointmentGUID As Guid) As Integer
        Function FillPage(dataSet As InvoicePrint8DataSet, appointmentGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As InvoicePrint8DataSet, appointmentGUID As Guid) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Shares the invoice print shape, keyed by clientGUID.
    ''' </summary>
    Public Interface IInvoicePrint9DataAdapter
        Function FillPage(ByVal dataSet As InvoicePrint9DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As InvoicePrint9DataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(clientGUID As Guid) As Integer
        Function FillPage(dataSet As InvoicePrint9DataSet, clientGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As InvoicePrint9DataSet, clientGUID As Guid) As Integer
        Property Filter As String

    End Interface

    ''' <summary>
    ''' Lists appointment clients for one appointmentGUID, with the usual count, page and fill
    ''' overloads and a String Filter.
    ''' </summary>
    Public Interface IdpAppointmentClientsDataAdapter
        Function FillPage(ByVal dataSet As dpAppointmentClientsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As dpAppointmentClientsDataSet) As Integer
        Function FillPage(dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(dataSet As DataSet) As Integer
        Function GetRecordCount(appointmentGUID As Guid) As Integer
        Function FillPage(dataSet As dpAppointmentClientsDataSet, appointmentGUID As Guid, startRow As Integer, maxRows As Integer) As Integer
        Function Fill(dataSet As dpAppointmentClientsDataSet, appointmentGUID As Guid) As Integer
        Property Filter As String

    End Interface


    ''' <summary>
    ''' A datareader that fetches a list of names and IDs for all Postcodes. 
    ''' Intended to be used to populate a lookup list in reporting which cannot be filtered.
    ''' </summary>
    Public Interface IPostcodeDataReader

        ''' <summary>
        ''' Returns an open IDataReader rather than filling a DataSet, so rows are read forward from
        ''' the live result.
        ''' </summary>
        Function Open() As IDataReader
        ''' <summary>
        ''' Narrows the reader to the postcode with this Guid, the same key used by
        ''' IPostcodeDataAdapter.
        ''' </summary>
        Function OpenByPostcodeGUID(postcodeGUID As Guid) As IDataReader
        ''' <summary>
        ''' Close is declared on the interface, so a caller that opened a reader through Open or
        ''' OpenByPostcodeGUID has a matching call here to end that use.
        ''' </summary>
        Sub Close()


    End Interface

    ''' <summary>
    ''' Declares no Close, so ending a read is left to the returned IDataReader, which has Close and
    ''' is IDisposable.
    ''' </summary>
    Public Interface ITransactionListDataReader
        Function OpenByClientGUID(ClientGUID As Guid) As IDataReader
        ''' <summary>
        ''' Filters by date range and a TransactionType value. The caller must supply a
        ''' TransactionType even to see one kind of transaction.
        ''' </summary>
        Function OpenByStartDateEndDate(StartDate As Date, EndDate As Date, TransactionType As TransactionType) As IDataReader
        ''' <summary>
        ''' The same date range without a TransactionType argument. It is the variant to use when no
        ''' single type is wanted.
        ''' </summary>
        Function OpenByStartDateEndDate_ALL(StartDate As Date, EndDate As Date) As IDataReader
    End Interface

End Namespace
