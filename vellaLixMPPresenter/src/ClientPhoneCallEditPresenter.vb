' Updates the notes on an existing phone-call contact record by loading the row with the view's
' call GUID, replacing its message detail and writing it back.
#Region " Imports "

Imports vellaLix.MPBF

#End Region ' Imports

Public Class ClientPhoneCallEditPresenter

#Region " Constructor "

    Public Sub New(ByVal view As IClientPhoneCallEdit)
        _view = view
    End Sub

#End Region ' Constructor

#Region " Members "

    ''' <summary>
    ''' The view that is controlled by this presenter.
    ''' </summary>
    ''' <remarks></remarks>
    Private _view As IClientPhoneCallEdit

#End Region ' Members

#Region " Public Methods "

    Public Sub SaveCall()

        Dim cds As ContactsDataSet
        Dim adp As IContactsDataAdapter

        cds = New ContactsDataSet
        adp = DataAdapterFactory.GetContactsDataAdapter

        adp.FillByContactGUID(cds, _view.PhoneCall.PhoneCallGUID)
        ' The contact must already exist; if the fill finds no row, there is no row 0 and this
        ' index throws.
        cds.Contacts(0).MessageDetail = _view.PhoneCall.CallNotes
        adp.Update(cds)

    End Sub

#End Region ' Public Methods

End Class
