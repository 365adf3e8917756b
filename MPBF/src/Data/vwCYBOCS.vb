' Gives one client's consultation scores as rows with three columns: appointment key, client key
' and the CNumeric67 score. A non-persistent object type with the same three properties gives
' those rows a keyed shape. The query runs in two steps inside one UnitOfWork. It first loads the
' client's appointments and takes their keys. It then filters consultations to those keys.
Imports System
Imports DevExpress.Xpo
Namespace Data
''' <summary>
''' Never stored in its own table; the appointment key is its key, so one consultation row maps to
''' one object.
''' </summary>
<NonPersistent> Public Class vwCYBOCS
    Inherits DevExpress.Xpo.XPLiteObject


    Private _appointmentGUID As Guid
    <Key()> Public Property AppointmentGUID() As Guid
        Get
            Return (_appointmentGUID)
        End Get
        Set(ByVal value As Guid)
            ' SetPropertyValue stores the value in the backing field and raises XPO's change
            ' notification, unlike a plain field assignment.
            SetPropertyValue("AppointmentGUID", _appointmentGUID, value)
        End Set
    End Property


    Private _clientGUID As Guid
    Public Property ClientGUID() As Guid
        Get
            Return (_clientGUID)
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue("ClientGUID", _clientGUID, value)
        End Set
    End Property


    Private _cNumeric67 As Integer
    Public Property CNumeric67() As Integer
        Get
            Return (_cNumeric67)
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("CNumeric67", _cNumeric67, value)
        End Set
    End Property


	Public Shared Function GetByClientGUID(ClientGUID As Guid) As XPView
		Dim uow As New UnitOfWork(XpoDefault.DataLayer)
		Dim returnConsultations As XPView = New XPView(uow, GetType(Consultation))
		' A consultation holds only its appointment's key, so the client's appointments pick its rows.
		returnConsultations.Criteria = New DevExpress.Data.Filtering.InOperator(Consultation.Fields.AppointmentGUID.PropertyName, New XPCollection(Of Appointments)(uow, New DevExpress.Data.Filtering.BinaryOperator("Client", ClientGUID)).Select(Function(a) a.AppointmentGUID).ToArray())
		' ClientGUID is a constant operand, not a consultation column, so every row repeats the
		' argument passed in.
		returnConsultations.Properties.AddRange(New ViewProperty() {New ViewProperty("AppointmentGUID", DevExpress.Xpo.SortDirection.None, Consultation.Fields.AppointmentGUID, False, True), New ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, New DevExpress.Data.Filtering.OperandValue(ClientGUID), False, True), New ViewProperty("CNumeric67", DevExpress.Xpo.SortDirection.None, Consultation.Fields.CNumeric67, False, True)})
		Return returnConsultations
	End Function

End Class
End Namespace
