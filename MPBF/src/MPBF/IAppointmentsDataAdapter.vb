' Declares two appointment contracts. The base adapter fills AppointmentsDataSet by page, by one
' appointment Guid, or by six foreign-key filters: three Integer and three Guid. The extended
' interface adds an alternative update and fills from a single record. Because
' IAppointmentsDataAdapter1 inherits the base, anything implementing it also satisfies
' IAppointmentsDataAdapter and can be handed to code that knows only the base.
Namespace MPBF

    ''' <summary>
    ''' Extends IDataAdapter, so implementers must also provide TableMappings, FillSchema,
    ''' GetFillParameters, MissingMappingAction and MissingSchemaAction besides the members below.
    ''' </summary>
    Public Interface IAppointmentsDataAdapter
        Inherits System.Data.IDataAdapter
        ''' <summary>
        ''' Read-write, so a caller can assign an IDbTransaction opened elsewhere; the declaration
        ''' sets no rule for Nothing.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The Integer-keyed filters (label, creator, practitioner) come first. Each has a count
        ''' taking only the key, a paged fill with the key placed before startRow and maxRows, and
        ''' an unpaged fill.
        ''' </summary>
        Function GetRecordCountByLabelID(ByVal labelID As Integer) As Integer
        Function FillPageByLabelID(ByVal dataSet As AppointmentsDataSet, ByVal labelID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByLabelID(ByVal dataSet As AppointmentsDataSet, ByVal labelID As Integer) As Integer
        Function GetRecordCountByAppointmentCreatedBy(ByVal appointmentCreatedBy As Integer) As Integer
        Function FillPageByAppointmentCreatedBy(ByVal dataSet As AppointmentsDataSet, ByVal appointmentCreatedBy As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAppointmentCreatedBy(ByVal dataSet As AppointmentsDataSet, ByVal appointmentCreatedBy As Integer) As Integer
        Function GetRecordCountByPractitionerID(ByVal practitionerID As Integer) As Integer
        Function FillPageByPractitionerID(ByVal dataSet As AppointmentsDataSet, ByVal practitionerID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByPractitionerID(ByVal dataSet As AppointmentsDataSet, ByVal practitionerID As Integer) As Integer
        ''' <summary>
        ''' The Guid-keyed filters (client, appointment item, cancellation reason) repeat the same
        ''' three-member shape. Adding a filter means declaring all three and implementing them in
        ''' every class that implements this interface.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As AppointmentsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As AppointmentsDataSet, ByVal clientGUID As Guid) As Integer
        Function GetRecordCountByAppointmentItemGUID(ByVal appointmentItemGUID As Guid) As Integer
        Function FillPageByAppointmentItemGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentItemGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAppointmentItemGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentItemGUID As Guid) As Integer
        Function GetRecordCountByCancellationReasonGUID(ByVal cancellationReasonGUID As Guid) As Integer
        Function FillPageByCancellationReasonGUID(ByVal dataSet As AppointmentsDataSet, ByVal cancellationReasonGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByCancellationReasonGUID(ByVal dataSet As AppointmentsDataSet, ByVal cancellationReasonGUID As Guid) As Integer
        ''' <summary>
        ''' Takes the same arguments as Fill(dataSet, appointmentGUID) but returns Boolean, which VB
        ''' allows only under a different name, because overloads cannot differ by return type
        ''' alone.
        ''' </summary>
        Function FillByAppointmentGUID(ByVal dataSet As AppointmentsDataSet, ByVal appointmentGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer
        Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal appointmentGUID As Guid) As Integer
    End Interface

    ''' <summary>
    ''' Adds members beside those of IAppointmentsDataAdapter rather than altering them, so an
    ''' implementer carries the full base contract plus these three.
    ''' </summary>
    Public Interface IAppointmentsDataAdapter1
        Inherits IAppointmentsDataAdapter

        ''' <summary>
        ''' Declared alongside the inherited Update, not in place of it, so implementers supply both
        ''' and each caller chooses which to invoke.
        ''' </summary>
        Function Update_Override(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Overloads adds this form to the inherited Fill overloads instead of hiding them by name.
        ''' Every IDataReader is also an IDataRecord, so a reader returned by
        ''' IAppointmentsDataReader.Open type-checks as this argument.
        ''' </summary>
        Overloads Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal dataRecord As System.Data.IDataRecord) As Integer
        ''' <summary>
        ''' DataRow does not implement IDataRecord, so without this overload a row from an in-memory
        ''' table could not be passed to Fill; the parameter keeps the name dataRecord despite its
        ''' DataRow type.
        ''' </summary>
        Overloads Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer

    End Interface

End Namespace
