' Supplies the third-party entry view: construction loads the postcode and payment type lists, and
' the view then starts a blank record with CreateNewThirdPartyRecord or opens one with
' LoadThirdPartyRecord. Both replace the shared adapter and dataset fields, and both give the view
' a ClientDetailsDataSet that has address, email and phone rows. UpdateClient saves through that
' adapter, so one of the two must run first. Default rows take their postcode, address type and
' phone type GUIDs from lookup tables read on each call. New records get a friendly ID that is
' checked against existing clients.
Imports System.String
Imports vellaLix.MPBF

Public Class ThirdPartyAdditionPresenter

  Private _view As IThirdPartyAddition
  Private daClientDetails As IClientDetailsDataAdapter
  Private dsClientDetails As New ClientDetailsDataSet

  Public Sub New(ByVal view As IThirdPartyAddition)
    _view = view
    Init()
  End Sub

  Private Sub Init()
    GetPostcodes()
    GetPaymentTypes()
  End Sub
  Private Sub GetPostcodes()
    Dim mPostcodeDataAdapter As IPostcodeDataAdapter = DataAdapterFactory.GetPostcodeDataAdapter
    Dim mPostcodeDataSet As New PostcodeDataSet
    mPostcodeDataAdapter.Fill(mPostcodeDataSet)
    _view.PostcodeList = mPostcodeDataSet
  End Sub
  Private Sub GetPaymentTypes()
    Dim daPaymentTypes As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter
    Dim dsPaymentTypes As New PaymentTypesDataSet
    daPaymentTypes.Fill(dsPaymentTypes)
    _view.PaymentTypeList = dsPaymentTypes
  End Sub

  Public Sub CreateNewThirdPartyRecord()
    daClientDetails = DataAdapterFactory.GetClientDetailsDataAdapter
    dsClientDetails = New ClientDetailsDataSet

    'Create Client Record
    Dim drClient As ClientDetailsDataSet.ClientRow = dsClientDetails.Client.NewClientRow
    With drClient
      .FirstName = String.Empty
      .LastName = String.Empty
      .ClientEntryTypeID = 3
      ' GetNewClientID may ask the license config several times before it finds an ID not already
      ' used.
      .FriendlyClientID = GetNewClientID()
    End With
    dsClientDetails.Client.AddClientRow(drClient)

    'Create Address Record
    Dim drAddress As ClientDetailsDataSet.AddressRow = dsClientDetails.Address.NewAddressRow
    With drAddress

      .AddressLine1 = String.Empty
      .PostcodeGUID = GetUnknownPostcodeValue()
      .AddressTypeGUID = GetAddressTypeGUID("Work")
      ' Child rows take the ClientGUID of the client row just added, which ties the address, email
      ' and phone to it.
      .ClientGUID = dsClientDetails.Client(0).ClientGUID
      dsClientDetails.Address.AddAddressRow(drAddress)
    End With

    'Create Email Record
    Dim drEmail As ClientDetailsDataSet.EmailRow = dsClientDetails.Email.NewEmailRow
    With drEmail
      .EmailAddress = String.Empty
      .PrimaryEmail = True
      .ClientGUID = dsClientDetails.Client(0).ClientGUID
      dsClientDetails.Email.AddEmailRow(drEmail)
    End With

    'Create Phone Record
    Dim drPhone As ClientDetailsDataSet.PhoneRow = dsClientDetails.Phone.NewPhoneRow
    With drPhone
      .PhoneNo = String.Empty
      .PrimaryPhone = True
      .ClientGUID = dsClientDetails.Client(0).ClientGUID
      .PhoneTypeGUID = GetPhoneTypeGuid("Home")
      dsClientDetails.Phone.AddPhoneRow(drPhone)
    End With

    _view.ClientDetails = dsClientDetails

  End Sub

  Private Function GetPhoneTypeGuid(ByVal PhoneType As String) As Guid
    Dim daPhoneType As IPhoneTypeDataAdapter = DataAdapterFactory.GetPhoneTypeDataAdapter
    Dim dsPhoneType As New PhoneTypeDataSet

    daPhoneType.Fill(dsPhoneType)

    For Each drPhone As PhoneTypeDataSet.PhoneTypeRow In dsPhoneType.PhoneType
      ' The match is exact and case-sensitive; with no match, the first phone type is returned.
      If drPhone.PhoneType = PhoneType Then
        Return drPhone.PhoneTypeGUID
      End If
    Next
    Return dsPhoneType.PhoneType(0).PhoneTypeGUID
  End Function

  Private Function GetUnknownPostcodeValue() As System.Guid
    Dim daPostcode As IPostcodeDataAdapter = DataAdapterFactory.GetPostcodeDataAdapter
    Dim dsPostcode As New PostcodeDataSet

    daPostcode.Fill(dsPostcode)

    For Each drPostcode As PostcodeDataSet.PostcodeRow In dsPostcode.Postcode
      If drPostcode.Postcode = "Unknown" Then
        Return drPostcode.PostcodeGUID
      End If
    Next

    'If unknown postcode not set then return an empty GUID
    Return System.Guid.Empty
  End Function

  Private Function GetAddressTypeGUID(ByVal AddressType As String) As Guid
    Dim daAddressType As IAddressTypeDataAdapter = DataAdapterFactory.GetAddressTypeDataAdapter
    Dim dsAddressType As New AddressTypeDataSet

    daAddressType.Fill(dsAddressType)

    For Each drAddress As AddressTypeDataSet.AddressTypeRow In dsAddressType.AddressType
      ' Contains is a case-sensitive substring test, so "Work" also matches a type such as "Work
      ' Address"; the first match in table order wins, and with no match the first row is used.
      If drAddress.AddressType.Contains(AddressType) Then
        Return drAddress.AddressTypeGUID
      End If
    Next

    Return dsAddressType.AddressType(0).AddressTypeGUID
  End Function

  Public Sub LoadThirdPartyRecord()

    daClientDetails = DataAdapterFactory.GetClientDetailsDataAdapter
    dsClientDetails = New ClientDetailsDataSet

    daClientDetails.FillByClientGUID(dsClientDetails, _view.ClientGUID)
    ' A loaded client that lacks an address, email or phone gets the same default row
    ' CreateNewThirdPartyRecord builds, so the view receives at least one of each; existing rows
    ' are left as loaded.
    If dsClientDetails.Address.Rows.Count = 0 Then
      Dim drAddress As ClientDetailsDataSet.AddressRow = dsClientDetails.Address.NewAddressRow
      With drAddress

        .AddressLine1 = String.Empty
        .PostcodeGUID = GetUnknownPostcodeValue()
        .AddressTypeGUID = GetAddressTypeGUID("Work")
        .ClientGUID = dsClientDetails.Client(0).ClientGUID
        dsClientDetails.Address.AddAddressRow(drAddress)
      End With
    End If
    If dsClientDetails.Email.Rows.Count = 0 Then
      'Create Email Record
      Dim drEmail As ClientDetailsDataSet.EmailRow = dsClientDetails.Email.NewEmailRow
      With drEmail
        .EmailAddress = String.Empty
        .PrimaryEmail = True
        .ClientGUID = dsClientDetails.Client(0).ClientGUID
        dsClientDetails.Email.AddEmailRow(drEmail)
      End With
    End If
    If dsClientDetails.Phone.Rows.Count = 0 Then

      'Create Phone Record
      Dim drPhone As ClientDetailsDataSet.PhoneRow = dsClientDetails.Phone.NewPhoneRow
      With drPhone
        .PhoneNo = String.Empty
        .PrimaryPhone = True
        .ClientGUID = dsClientDetails.Client(0).ClientGUID
        .PhoneTypeGUID = GetPhoneTypeGuid("Home")
        dsClientDetails.Phone.AddPhoneRow(drPhone)
      End With
    End If

    _view.ClientDetails = dsClientDetails
  End Sub

  Public Sub UpdateClient(ByVal ClientDetailsDataSet As ClientDetailsDataSet)

    ' Uses the adapter set by the last Create or Load call, and saves the dataset passed in rather
    ' than the dsClientDetails field.
    daClientDetails.Update(ClientDetailsDataSet)

  End Sub

  'get unique clientid
  Public Function GetNewClientID() As String
' Each pass asks the license config for the next formatted ID and jumps back here while
' ValidateClientID reports it taken.
Re_Try:
    Dim ID As String = MPLicense.Config.GetNextFormattedClientID
    If ValidateClientID(ID) = False Then GoTo Re_Try


    Return ID
  End Function

  Public Sub ResetNextClientID()
    MPLicense.Config.ResetNextClientID()
  End Sub

  Public Function ValidateClientID(ByVal ID As String) As Boolean

    ' A short-lived UnitOfWork on the default XPO data layer runs the lookup, and Using disposes
    ' it even on the early Return False.
    Using UnitOfWork1 As New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
      ' The ID is passed as a criteria parameter, so it is compared as a value rather than parsed
      ' as criteria text.
      Dim CurrentFilterCriteria As DevExpress.Data.Filtering.CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("FriendlyClientID = ?", ID)

      Dim existingClients As New DevExpress.Xpo.XPCollection(Of Data.Client)(UnitOfWork1, CurrentFilterCriteria)
      If existingClients.Count > 0 Then Return False

    End Using

    Return True
  End Function

End Class
