Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.ComponentModel.DesignerAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class InvoiceDS
    Inherits Global.System.Data.DataSet
    
    Private _appointmentGUID As System.Guid

    Private _practitionerInfoDS As MPBF.InvoicePrint2DataSet = New MPBF.InvoicePrint2DataSet

    Private _clientAddressDS As MPBF.InvoicePrint3DataSet = New MPBF.InvoicePrint3DataSet

    Private _referencedClientDS As MPBF.ClientDataSet = New MPBF.ClientDataSet

    Private _invoiceDetails As DataTable

    Private _practiceAndProviderAddressDS As MPBF.InvoicePrint4DataSet = New MPBF.InvoicePrint4DataSet

    Private _referralInfoDS As MPBF.InvoicePrint1DataSet = New MPBF.InvoicePrint1DataSet

    Private _referralFirstDateDS As MPBF.InvoicePrint5DataSet = New MPBF.InvoicePrint5DataSet

    Private _appointmentDetailsDS As MPBF.InvoicePrint8DataSet = New MPBF.InvoicePrint8DataSet

    Private _referencedClientAddressDS As MPBF.InvoicePrint9DataSet = New MPBF.InvoicePrint9DataSet

    Private _invoicePaymentPrintLocationDS As MPBF.InvoicePaymentPrintLocationDataSet = New MPBF.InvoicePaymentPrintLocationDataSet

    Private _paymentPrintDS As MPBF.PaymentPrintDataSet = New MPBF.PaymentPrintDataSet

    Public _totalAmountPaid As Decimal

    Private _practitionerInfoDA As MPBF.IInvoicePrint2DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint2DataAdapter

    Private _clientAddressDA As MPBF.IInvoicePrint3DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint3DataAdapter

    Private _invoiceDetailsDA As MPBF.IInvoicePrintDataAdapter = MPBF.DataAdapterFactory.GetInvoicePrintDataAdapter

    Private _practiceAndProviderAddressDA As MPBF.IInvoicePrint4DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint4DataAdapter

    Private _referralInfoDA As MPBF.IInvoicePrint1DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint1DataAdapter

    Private _InvoicePrint5DA As MPBF.IInvoicePrint5DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint5DataAdapter

    Private _referencedClientDA As MPBF.IClientDataAdapter = MPBF.DataAdapterFactory.GetClientDataAdapter

    Private _appointmentDetailsDA As MPBF.IInvoicePrint8DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint8DataAdapter

    Private _referencedClientAddressDA As MPBF.IInvoicePrint9DataAdapter = MPBF.DataAdapterFactory.GetInvoicePrint9DataAdapter

    Private _invoicePaymentPrintLocationDA As MPBF.IInvoicePaymentPrintLocationDataAdapter = MPBF.DataAdapterFactory.GetInvoicePaymentPrintLocationDataAdapter

    Private _paymentPrintDA As MPBF.IPaymentPrintDataAdapter = MPBF.DataAdapterFactory.GetPaymentPrintDataAdapter


    Private _ClientGUID As Guid

    Public Property ClientGUID() As Guid
        Get
            Return _ClientGUID
        End Get
        Set(ByVal value As Guid)
            _ClientGUID = value
        End Set
    End Property

    Private _ReferencedClientGUID As Guid

    Public Property ReferencedClientGUID() As Guid
        Get
            Return _ReferencedClientGUID
        End Get
        Set(ByVal value As Guid)
            _ReferencedClientGUID = value
        End Set
    End Property

    Private _InvoiceGUID As Guid

    Public Property InvoiceGUID() As Guid
        Get
            Return _InvoiceGUID
        End Get
        Set(ByVal value As Guid)
            _InvoiceGUID = value
        End Set
    End Property


    Public Sub New(ByVal invoiceGUID As Guid)
        Me.InvoiceGUID = invoiceGUID

    End Sub

    Private _LocationID As Integer

    Public Property LocationID() As Integer
        Get
            Return _LocationID
        End Get
        Set(ByVal value As Integer)
            _LocationID = value
        End Set
    End Property

    Private _PractitionerID As Integer

    Public Property PractitionerID() As Integer
        Get
            Return _PractitionerID
        End Get
        Set(ByVal value As Integer)
            _PractitionerID = value
        End Set
    End Property

    Private _PaymentTypeGUIDClient As Guid

    Public Property PaymentTypeGUIDClient() As Guid
        Get
            Return _PaymentTypeGUIDClient
        End Get
        Set(ByVal value As Guid)
            _PaymentTypeGUIDClient = value
        End Set
    End Property

    Private _PaymentTypeGUID3rdParty As Guid

    Public Property PaymentTypeGUID3rdParty() As Guid
        Get
            Return _PaymentTypeGUID3rdParty
        End Get
        Set(ByVal value As Guid)
            _PaymentTypeGUID3rdParty = value
        End Set
    End Property

    Private Sub LogInfo(ByVal info As String)
        My.Computer.FileSystem.WriteAllText(System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "InvoiceDebug.txt"), info, True)
    End Sub

    Private Function InitNetwork() As Integer

        Dim invoicePrintLocationData As New MPPresenter.InvoicePrintData

        _invoiceDetails = invoicePrintLocationData.GetData(Me.InvoiceGUID.ToString, My.Application.LANNEVEL)


        If _invoiceDetails.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Invoice Items")

            Return -1
        End If

        Try

            Me.LocationID = CInt(_invoiceDetails.Rows(0)("GLLocationID"))
            Me.PractitionerID = CInt(_invoiceDetails.Rows(0)("GLPractitionerID"))

            Me.ClientGUID = _invoiceDetails.Rows(0)("ClientGUID")

            If Not IsDBNull(_invoiceDetails.Rows(0)("ReferencedClientGUID")) _
                AndAlso Not CType(_invoiceDetails.Rows(0)("ReferencedClientGUID"), Guid).Equals(System.Guid.Empty) Then
                Me.ReferencedClientGUID = _invoiceDetails.Rows(0)("ReferencedClientGUID")
            Else
                Me.ReferencedClientGUID = System.Guid.Empty
            End If

            'Fill the referred client's referral if the referred client GUID is empty, else fill the referral for the Client Referral GUID Else the bill will be with the referring and client GUID
            If Me.ReferencedClientGUID = System.Guid.Empty Then
                _referralInfoDA.Fill(_referralInfoDS, Me.ClientGUID)

            Else
                _referralInfoDA.Fill(_referralInfoDS, Me.ReferencedClientGUID)

            End If

            _practitionerInfoDA.Fill(_practitionerInfoDS, Me.PractitionerID)
            _clientAddressDA.Fill(_clientAddressDS, Me.ClientGUID)
            _practiceAndProviderAddressDA.Fill(_practiceAndProviderAddressDS, Me.LocationID, Me.PractitionerID)
            ' If the billing is for an appointment, then show the appointment referral
            'Here the result is fetched for all the appintments select because the appointment can have multiple services and each service can have different referrals
            ' Then iterate though them and return that appointment for the invoice item filterd for the current appointment else the resthnt will be deleted
            If _referralInfoDS.Referral.Rows.Count > 0 Then
                _referralGUID = Me.GetAppointmentReferralGUID()
                'if no appointment then fetch referral based on IsCurrentReferral Field updated by user.
                If IsDBNull(_referralGUID) OrElse _referralGUID.Equals(Guid.Empty) Then
                    For i As Integer = _referralInfoDS.Referral.Rows.Count - 1 To 0 Step -1

                        If _referralInfoDS.Referral.Item(i).IsCurrentReferral Then
                            _referralGUID = _referralInfoDS.Referral.Item(i).ReferralGUID

                            'Load the First Referral based on referralGUID
                            _InvoicePrint5DA.Fill(_referralFirstDateDS, _referralGUID)
                        Else
                            _referralInfoDS.Referral.Item(i).Delete()
                        End If

                    Next i
                Else
                    For j As Integer = _referralInfoDS.Referral.Rows.Count - 1 To 0 Step -1
                        If _referralInfoDS.Referral.Item(j).ReferralGUID = _referralGUID Then
                            'Load the First Referral based on referralGUID
                            _InvoicePrint5DA.Fill(_referralFirstDateDS, _referralGUID)
                        Else
                            _referralInfoDS.Referral.Item(j).Delete()
                        End If

                    Next j
                End If


                _referralInfoDS.AcceptChanges()
            Else
                _referralGUID = Guid.Empty
            End If

            If Me.ReferencedClientGUID <> Guid.Empty Then
                _referencedClientDA.Fill(_referencedClientDS, Me.ReferencedClientGUID)
                If _referencedClientDS.Client.Rows.Count > 0 Then
                    _referencedClientAddressDA.Fill(_referencedClientAddressDS, Me.ReferencedClientGUID)
                End If
            End If

            If Not IsDBNull(_invoiceDetails.Rows(0)("InvoiceItemAppointmentGUID")) AndAlso Not CType(_invoiceDetails.Rows(0)("InvoiceItemAppointmentGUID"), Guid).Equals(Guid.Empty) Then
                _appointmentDetailsDA.Fill(_appointmentDetailsDS, CType(_invoiceDetails.Rows(0)("InvoiceItemAppointmentGUID"), Guid))
            End If

            'for locationid
            _invoicePaymentPrintLocationDA.Fill(_invoicePaymentPrintLocationDS, Me.LocationID)

            If Not IsDBNull(_invoiceDetails.Rows(0)("GLAutoGeneratedPaymentGUID")) AndAlso Not CType(_invoiceDetails.Rows(0)("GLAutoGeneratedPaymentGUID"), Guid).Equals(Guid.Empty) Then
                _paymentPrintDA.Fill(_paymentPrintDS, CType(_invoiceDetails.Rows(0)("GLAutoGeneratedPaymentGUID"), Guid))
            End If


            'to get total amount paid.
            Dim _totalAmountPaidSQL As String = "SELECT COALESCE (SUM(GeneralLedgerPayment.AmountPaid), 0) AS TotalAmountPaid " & _
                                                "FROM GeneralLedger LEFT OUTER JOIN  GeneralLedgerPayment ON GeneralLedger.GLGUID = GeneralLedgerPayment.GLPaymentForGLGUID " & _
                                                "GROUP BY GeneralLedger.GLGUID HAVING  (GeneralLedger.GLGUID = '{0}')"

            Dim invoiceCommand As IDbCommand = MPLicense.Config.getDBCommand()

            With invoiceCommand
                .CommandText = String.Format(_totalAmountPaidSQL, Me.InvoiceGUID)

                Try
                    .Connection.Open()
                    _totalAmountPaid = CDec(.ExecuteScalar())
                Catch ex As Exception
                    _totalAmountPaid = 0
                    Throw
                Finally
                    .Connection.Close()
                End Try

            End With

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message & vbNewLine & ex.StackTrace)
            Return -1
        End Try

        Return 0

    End Function

    Private _referralGUID As Guid

    Private Function GetAppointmentReferralGUID() As Guid
        _referralGUID = New Guid
        For Each Row As DataRow In _invoiceDetails.Rows
            If Not IsDBNull(Row.Item("InvoiceItemAppointmentGUID")) AndAlso Not Row.Item("InvoiceItemAppointmentGUID").Equals(Guid.Empty) Then
                _appointmentGUID = Row.Item("InvoiceItemAppointmentGUID") : Exit For
            End If
        Next
        If Not IsDBNull(_appointmentGUID) AndAlso Not _appointmentGUID.Equals(Guid.Empty) Then
            Using _uowsession As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
                Dim Appointment As vellaLix.Data.Appointments = _uowsession.GetObjectByKey(Of vellaLix.Data.Appointments)(_appointmentGUID)

                If Not IsNothing(Appointment) Then _referralGUID = Appointment.AppointmentReferralGUID
            End Using
        End If

        Return (_referralGUID)
    End Function
    Private _Referral As MPBF.InvoicePrint1DataSet.ReferralDataTable
    Public Property Referral() As MPBF.InvoicePrint1DataSet.ReferralDataTable
        Get
            Return _Referral
        End Get
        Set(ByVal value As MPBF.InvoicePrint1DataSet.ReferralDataTable)
            _Referral = value
        End Set
    End Property
    Private _Users As MPBF.InvoicePrint2DataSet.UsersDataTable
    Public Property Users() As MPBF.InvoicePrint2DataSet.UsersDataTable
        Get
            Return _Users
        End Get
        Set(ByVal value As MPBF.InvoicePrint2DataSet.UsersDataTable)
            _Users = value
        End Set
    End Property
    Private _Address As MPBF.InvoicePrint3DataSet.AddressDataTable
    Public Property Address() As MPBF.InvoicePrint3DataSet.AddressDataTable
        Get
            Return _Address
        End Get
        Set(ByVal value As MPBF.InvoicePrint3DataSet.AddressDataTable)
            _Address = value
        End Set
    End Property
    Private _InvoiceItems As System.Data.DataTable
    Public Property InvoiceItems() As System.Data.DataTable
        Get
            Return _InvoiceItems
        End Get
        Set(ByVal value As System.Data.DataTable)
            _InvoiceItems = value
        End Set
    End Property
    Private _ProviderDetails As MPBF.InvoicePrint4DataSet.ProviderDetailsDataTable
    Public Property ProviderDetails() As MPBF.InvoicePrint4DataSet.ProviderDetailsDataTable
        Get
            Return _ProviderDetails
        End Get
        Set(ByVal value As MPBF.InvoicePrint4DataSet.ProviderDetailsDataTable)
            _ProviderDetails = value
        End Set
    End Property
    Private _Location As MPBF.InvoicePaymentPrintLocationDataSet.LocationsDataTable
    Public Property Location() As MPBF.InvoicePaymentPrintLocationDataSet.LocationsDataTable
        Get
            Return _Location
        End Get
        Set(ByVal value As MPBF.InvoicePaymentPrintLocationDataSet.LocationsDataTable)
            _Location = value
        End Set
    End Property
    Private _ReferencedClient As MPBF.ClientDataSet.ClientDataTable
    Public Property ReferencedClient() As MPBF.ClientDataSet.ClientDataTable
        Get
            Return _ReferencedClient
        End Get
        Set(ByVal value As MPBF.ClientDataSet.ClientDataTable)
            _ReferencedClient = value
        End Set
    End Property
    Private _ReferencedClientAddress As MPBF.InvoicePrint9DataSet.AddressDataTable
    Public Property ReferencedClientAddress() As MPBF.InvoicePrint9DataSet.AddressDataTable
        Get
            Return _ReferencedClientAddress
        End Get
        Set(ByVal value As MPBF.InvoicePrint9DataSet.AddressDataTable)
            _ReferencedClientAddress = value
        End Set
    End Property
    Private AppointmentDetails As MPBF.InvoicePrint8DataSet.AppointmentsDataTable
    Private PaymentDetails As MPBF.PaymentPrintDataSet.GeneralLedgerDataTable
    Private _FirstReferral As MPBF.InvoicePrint5DataSet.AppointmentsDataTable
    Public Property FirstReferral() As MPBF.InvoicePrint5DataSet.AppointmentsDataTable
        Get
            Return _FirstReferral
        End Get
        Set(ByVal value As MPBF.InvoicePrint5DataSet.AppointmentsDataTable)
            _FirstReferral = value
        End Set
    End Property
    Public Function Fill() As Integer
        If (Me.InitNetwork() = -1) Then Return -1
        Try
            Me.InvoiceItems = Me._invoiceDetails.Copy
            Me.Tables.Add(Me.InvoiceItems)

            Me.Referral = CType(Me._referralInfoDS.Referral.Copy, MPBF.InvoicePrint1DataSet.ReferralDataTable)

            With Me.Referral
                Dim ReferralSuburbStatePostcodeColumn As New DataColumn("ReferrerSuburbStatePostcode", GetType(System.String), "", MappingType.Element)
                With ReferralSuburbStatePostcodeColumn
                    .AllowDBNull = True
                    .Caption = "Suburb State Postcode"
                    .MaxLength = 400
                    .DefaultValue = ""
                End With
                .Columns.Add(ReferralSuburbStatePostcodeColumn)


                For Each row As DataRow In Me.Referral.Rows
                    If Not IsNothing(row.Item("ReferrerSuburb")) Then

                        row.Item("ReferrerSuburbStatePostcode") = String.Format("{0}  {1}  {2}", row.Item("ReferrerSuburb"), row.Item("ReferrerStateRegion"), row.Item("ReferrerPostcode"))

                    End If
                Next row

            End With

            Me.Tables.Add(Me.Referral)

            Me.Users = CType(Me._practitionerInfoDS.Users.Copy, MPBF.InvoicePrint2DataSet.UsersDataTable)
            Me.Tables.Add(Me.Users)
            Me.Address = CType(Me._clientAddressDS.Address.Copy, MPBF.InvoicePrint3DataSet.AddressDataTable)

            With Me.Address


                Dim clientSuburbStatePostcodeColumn As New DataColumn("SuburbStatePostcode", GetType(System.String), "", MappingType.Element)
                With clientSuburbStatePostcodeColumn
                    .AllowDBNull = True
                    .Caption = "Suburb State Postcode"
                    .MaxLength = 400
                    .DefaultValue = ""
                End With
                .Columns.Add(clientSuburbStatePostcodeColumn)


                For Each row As DataRow In Me.Address.Rows
                    If Not IsNothing(row.Item("Suburb")) Then

                        row.Item("SuburbStatePostcode") = String.Format("{0}  {1}  {2}", row.Item("Suburb"), row.Item("StateRegion"), row.Item("Postcode"))

                    End If
                Next row

            End With

            Me.Tables.Add(Me.Address)

            Me.ProviderDetails = CType(Me._practiceAndProviderAddressDS.ProviderDetails.Copy, MPBF.InvoicePrint4DataSet.ProviderDetailsDataTable)
            Me.Tables.Add(Me.ProviderDetails)


            Me.Location = CType(Me._invoicePaymentPrintLocationDS.Locations.Copy, MPBF.InvoicePaymentPrintLocationDataSet.LocationsDataTable)
            With Me.Location
                .TableName = "Locations"
                .Columns("PostcodeGUID").ColumnName = "LocationPostcodeGUID"
                .Columns("Postcode").ColumnName = "LocationPostcode"
                .Columns("Suburb").ColumnName = "LocationSuburb"
                .Columns("StateID").ColumnName = "LocationStateID"
                .Columns("StateRegion").ColumnName = "LocationStateRegion"


                Dim locationSuburbStatePostcodeColumn As New DataColumn("LocationSuburbStatePostcode", GetType(System.String), "", MappingType.Element)
                With locationSuburbStatePostcodeColumn
                    .AllowDBNull = True
                    .Caption = "Suburb State Postcode"
                    .MaxLength = 400
                    .DefaultValue = ""
                End With
                .Columns.Add(locationSuburbStatePostcodeColumn)


                For Each row As DataRow In Me.Location.Rows
                    If Not IsNothing(row.Item("LocationSuburb")) Then

                        row.Item("LocationSuburbStatePostcode") = String.Format("{0}  {1}  {2}", row.Item("LocationSuburb"), row.Item("LocationStateRegion"), row.Item("LocationPostcode"))

                    End If
                Next row

            End With
            Me.Tables.Add(Me.Location)

            Me.FirstReferral = CType(Me._referralFirstDateDS.Appointments.Copy, MPBF.InvoicePrint5DataSet.AppointmentsDataTable)
            Me.Tables.Add(Me.FirstReferral)

            If Not Me._referencedClientDS Is Nothing AndAlso Me._referencedClientDS.Tables.Count > 0 Then
                Me.ReferencedClient = CType(Me._referencedClientDS.Client.Copy, MPBF.ClientDataSet.ClientDataTable)
                With Me.ReferencedClient
                    .TableName = "ThirdPartyClient"
                    For Each referencedColumn As DataColumn In Me.ReferencedClient.Columns
                        referencedColumn.ColumnName = "Referenced" & referencedColumn.ColumnName
                    Next

                    .Columns("ReferencedFirstName").ColumnName = "ReferencedClientFirstName"
                    .Columns("ReferencedLastName").ColumnName = "ReferencedClientLastName"
                    .Columns("ReferencedClientFirstLastName").ColumnName = "ReferencedClientFullName"
                End With
                Me.Tables.Add(Me.ReferencedClient)
            End If

            If Not Me._referencedClientAddressDS Is Nothing AndAlso Me._referencedClientAddressDS.Tables.Count > 0 Then
                Me.ReferencedClientAddress = CType(Me._referencedClientAddressDS.Address.Copy, MPBF.InvoicePrint9DataSet.AddressDataTable)
                With Me.ReferencedClientAddress
                    .TableName = "ReferencedClientAddress"
                    .Columns("ClientGUID").ColumnName = "ReferencedClientGUID"
                    .Columns("PostcodeGUID").ColumnName = "ReferencedClientPostcodeGUID"
                    .Columns("AddressTypeGUID").ColumnName = "ReferencedClientAddressTypeGUID"
                    .Columns("AddressGUID").ColumnName = "ReferencedClientAddressGUID"
                    .Columns("AddressLine1").ColumnName = "ReferencedClientAddressLine1"
                    .Columns("AddressLine2").ColumnName = "ReferencedClientAddressLine2"
                    .Columns("AddressType").ColumnName = "ReferencedClientAddressType"
                    .Columns("Postcode").ColumnName = "ReferencedClientPostcode"
                    .Columns("Suburb").ColumnName = "ReferencedClientSuburb"
                    .Columns("StateID").ColumnName = "ReferencedClientStateID"
                    .Columns("StateRegion").ColumnName = "ReferencedClientStateRegion"


                    Dim refClientSuburbStatePostcodeColumn As New DataColumn("ReferencedClientSuburbStatePostcode", GetType(System.String), "", MappingType.Element)
                    With refClientSuburbStatePostcodeColumn
                        .AllowDBNull = True
                        .Caption = "Suburb State Postcode"
                        .MaxLength = 400
                        .DefaultValue = ""
                    End With
                    .Columns.Add(refClientSuburbStatePostcodeColumn)


                    For Each row As DataRow In Me.ReferencedClientAddress.Rows
                        If Not IsNothing(row.Item("ReferencedClientSuburb")) Then

                            row.Item("ReferencedClientSuburbStatePostcode") = String.Format("{0}  {1}  {2}", row.Item("ReferencedClientSuburb"), row.Item("ReferencedClientStateRegion"), row.Item("ReferencedClientPostcode"))

                        End If
                    Next row

                End With
                Me.Tables.Add(Me.ReferencedClientAddress)
            End If
            If Not Me._appointmentDetailsDS Is Nothing AndAlso Me._appointmentDetailsDS.Tables.Count > 0 Then
                Me.AppointmentDetails = CType(Me._appointmentDetailsDS.Appointments.Copy, MPBF.InvoicePrint8DataSet.AppointmentsDataTable)
                Me.AppointmentDetails.TableName = "AppointmentDetails"
                Me.Tables.Add(Me.AppointmentDetails)
            End If

            If Not Me._paymentPrintDS Is Nothing AndAlso Me._paymentPrintDS.Tables.Count > 0 Then
                Me.PaymentDetails = CType(Me._paymentPrintDS.GeneralLedger.Copy, MPBF.PaymentPrintDataSet.GeneralLedgerDataTable)
                With Me.PaymentDetails
                    .Columns("GLAmount").ColumnName = "PaymentAmount"
                    .Columns("ClientFirstLastName").ColumnName = "PaymentClientFirstLastName"
                    .Columns("GLTransactionDateTime").ColumnName = "PaymentDate"
                    .Columns("GLTransactionNotes").ColumnName = "PaymentNotes"
                    .Columns("UserFirstName").ColumnName = "PaymentUserFirstName"
                    .Columns("UserLastName").ColumnName = "PaymentUserLastName"
                    .Columns("GLID").ColumnName = "PaymentNo"
                    .Columns("GLLocationID").ColumnName = "PaymentLocationID"
                    .Columns("GLEntryCreatedBy").ColumnName = "PaymentGLEntryCreatedBy"
                End With
                Me.Tables.Add(Me.PaymentDetails)
            End If
            'payment type
            If (Me._paymentPrintDS.GeneralLedger.Rows.Count > 0) Then
                If Me._paymentPrintDS.GeneralLedger(0).IsGLPaymentTypeGUIDNull Then
                    PaymentTypeGUIDClient = Nothing
                Else
                    PaymentTypeGUIDClient = Me._paymentPrintDS.GeneralLedger(0).GLPaymentTypeGUID
                End If
            Else
                PaymentTypeGUIDClient = Nothing
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message & vbNewLine & ex.StackTrace) : Return -1

        End Try

        Return 0

    End Function

End Class
