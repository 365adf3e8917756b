' Serves as the view for an account-items presenter: the constructor creates the presenter with
' this control, a dataset arrives through the write-only interface property, and grid focus
' changes are passed on as SelectedItemChanged.
Option Explicit On

Public Class AccountItemsView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IAccountItems

    Public Event SelectedItemChanged()

    Private presenter As MPPresenter.AccountItemPresenter

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        presenter = New MPPresenter.AccountItemPresenter(Me)
    End Sub

    Public WriteOnly Property AccountItemsList() As vellaLix.MPBF.dpAccountItemsDataSet Implements MPPresenter.IAccountItems.AccountItemsList
        Set(ByVal value As vellaLix.MPBF.dpAccountItemsDataSet)
            ' Replaces the designer's dataset field; with no getter, it cannot be read back
            ' through the interface.
            DpAccountItemsDataSet1 = value
        End Set
    End Property

    Private Sub AccountItemsView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Groups are expanded only once, when the control loads.
        gvAccountItems.ExpandAllGroups()
    End Sub

    Private Sub gvAccountItems_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvAccountItems.FocusedRowChanged

        ' The event carries no row data.
        RaiseEvent SelectedItemChanged()

    End Sub

End Class
