' Loads a client's contacts and the contact types when constructed, filling both through
' factory-supplied adapters but giving only the contacts to the view; both datasets stay reachable
' through properties.
Imports vellaLix.MPBF

Public Class ContactsPresenter
  Private _contactList As dpClientContactsDataSet
  Private _contactTypeList As ContactTypesDataSet
  Private _contactListAdapter As IdpClientContactsDataAdapter = DataAdapterFactory.GetdpClientContactsDataAdapter
  Private _contactTypeListAdapter As IContactTypesDataAdapter = DataAdapterFactory.GetContactTypesDataAdapter
  Private _view As IContacts

  Sub New(ByVal view As IContacts)

    ' The public constructor passes new, empty datasets, so the private constructor fills fresh
    ' instances.
    Me.New(view, New dpClientContactsDataSet, New ContactTypesDataSet)

  End Sub
  Private Sub New(ByVal view As IContacts, ByVal ContactsList As dpClientContactsDataSet, ByVal ContactTypeList As ContactTypesDataSet)
    _view = view
    _contactList = ContactsList
    _contactTypeList = ContactTypeList

    Init()

  End Sub

  Private Sub Init()

    ' Init reads the view's ClientGUID here, so it must be set before the presenter is
    ' constructed.
    _contactListAdapter.Fill(_contactList, _view.ClientGUID)
    _contactTypeListAdapter.Fill(_contactTypeList)
    _view.ContactsList = _contactList
  End Sub
  Public Property ContactList() As dpClientContactsDataSet
    Set(value As dpClientContactsDataSet)
      _contactList = value
    End Set
    Get
      Return _contactList
    End Get
  End Property

  Public Property ContactTypesList() As ContactTypesDataSet
    Set(value As ContactTypesDataSet)
      _contactTypeList = value
    End Set
    Get
      Return _contactTypeList
    End Get
  End Property
End Class
