' Gathers what is needed to add an invoice item (the client to charge, a referenced client, the
' client type and the saleable item list), loads the account list, and then opens the
' AddInvoiceItem dialog. The constructor does all of this work. It stores its arguments, fills
' CategoryList from the account data adapter, and then blocks on the modal dialog. It passes
' itself to the dialog, so these properties form the shared state between the caller and the
' dialog.
Imports vellaLix.MPBF
Imports vellaLix.MPPresenter.ApplicationEnums

Public Class InvoiceItemAddition
    Private _clientGUIDToBeCharged As Guid
    Private _clientEntryTypeID As ClientType
    Private _itemGUID As Guid
    Private _appointmentGUID As Guid
    Private _itemList As dpSaleableItemsDataSet
    Private _categoryList As AccountDataSet
    Private _referencedClientGUID As Guid

    Public Sub New(ByRef lItemList As dpSaleableItemsDataSet, ByRef lClientGuid As Guid, lReferenceToClientGUID As Guid, lClientEntryTypeID As ClientType)
        _itemList = lItemList
        ' ItemGUID is reset to Guid.Empty before the dialog opens. AppointmentGUID is never set
        ' here, so it also stays Guid.Empty unless something assigns it.
        _itemGUID = Guid.Empty
        _clientGUIDToBeCharged = lClientGuid
        _referencedClientGUID = lReferenceToClientGUID
        _clientEntryTypeID = lClientEntryTypeID
        ' The account list is loaded before the dialog opens, so CategoryList is already set when
        ' the dialog receives this object. Otherwise it would still be Nothing.
        GetAccountList()
        ' ShowDialog blocks until the dialog closes, so New does not return until then. The Using
        ' block disposes the form afterwards.
        Using frmNewItem As New AddInvoiceItem(Me)
            frmNewItem.ShowDialog()
        End Using
    End Sub
    Private Sub GetAccountList()
        ' A new AccountDataSet is filled on each call and replaces any previous CategoryList
        ' rather than merging into it.
        Dim MyAccountAdapter As IAccountDataAdapter = DataAdapterFactory.GetAccountDataAdapter()
        Dim MyDataset As New AccountDataSet
        MyAccountAdapter.Fill(MyDataset)
        CategoryList = MyDataset
    End Sub

    Public Property ClientGUIDToBeCharged As Guid
        Get
            Return _clientGUIDToBeCharged
        End Get
        Set(ByVal value As Guid)
            _clientGUIDToBeCharged = value
        End Set
    End Property

    Public Property ClientEntryTypeID As ClientType
        Get
            Return _clientEntryTypeID
        End Get
        Set(ByVal value As ClientType)
            _clientEntryTypeID = value
        End Set
    End Property

    Public Property ItemGUID As Guid
        Get
            Return _itemGUID
        End Get
        Set(ByVal value As Guid)
            _itemGUID = value
        End Set
    End Property

    Public Property AppointmentGUID As Guid
        Get
            Return _appointmentGUID
        End Get
        Set(ByVal value As Guid)
            _appointmentGUID = value
        End Set
    End Property

    Public Property ItemList As dpSaleableItemsDataSet
        Get
            Return _itemList
        End Get
        Set(ByVal value As dpSaleableItemsDataSet)
            _itemList = value
        End Set
    End Property

    Public Property CategoryList As AccountDataSet
        Get
            Return _categoryList
        End Get
        Set(ByVal value As AccountDataSet)
            _categoryList = value
        End Set
    End Property

    Public Property ReferencedClientGUID As Guid
        Get
            Return _referencedClientGUID
        End Get
        Set(ByVal value As Guid)
            _referencedClientGUID = value
        End Set
    End Property
End Class
