' A modal lookup dialog: on load it creates an InvoiceSearchPresenter with itself as the view.
' Whenever the GL ID box holds a parseable integer, it asks the presenter for matching
' transactions, which come back through GeneralLedgerList into the grid. Choosing a row copies
' that row's GL GUID, client GUID and transaction type into fields exposed by read-only
' properties, then closes with OK, while Close returns Cancel without setting them. Callers should
' read those properties only after an OK result.
Imports vellaLix.MPPresenter
Imports vellaLix.MPBF

Public Class InvoiceSearch
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IInvoiceSearch

#Region " Private Members "
    Private _clientGUID As System.Guid
    Private _gLGUID As System.Guid
    Private presenter As InvoiceSearchPresenter
    Private _transactionTypeID As TransactionType

#End Region

#Region " Public Properties "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.mp16

    End Sub

    Public ReadOnly Property ClientGUID() As System.Guid
        Get
            Return _clientGUID
        End Get
    End Property

    Public ReadOnly Property GLGUID() As System.Guid
        Get
            Return _gLGUID
        End Get
    End Property

    Public ReadOnly Property TransactionType() As TransactionType
        Get
            ' Forwards to TransactionTypeID, so both properties always report the same value.
            Return TransactionTypeID
        End Get
    End Property

    Public ReadOnly Property TransactionTypeID() As MPBF.TransactionType
        Get
            Return _transactionTypeID
        End Get
    End Property
#End Region

#Region " Event Handlers "

    Private Sub txtGLID_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGLID.EditValueChanged
        Dim gLID As Integer
        ' Empty or non-numeric text, for example "12a", runs no lookup and leaves the grid showing
        ' its previous rows.
        If Not txtGLID.EditValue Is Nothing AndAlso Integer.TryParse(txtGLID.Text, gLID) Then
            Me.presenter.GetTransactions(gLID)
        End If
    End Sub

    Private Sub ClientSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.presenter = New InvoiceSearchPresenter(Me)
        Me.txtGLID.Select()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

    Private Sub SetSearchParameter()
        ' Clearing the text raises EditValueChanged, but the empty text fails TryParse, so no
        ' search runs.
        txtGLID.Text = String.Empty
    End Sub

#Region " IInvoiceSearch Members "

    Public WriteOnly Property GeneralLedgerList() As System.Data.DataTable Implements IInvoiceSearch.GeneralLedgerList
        Set(ByVal value As System.Data.DataTable)
            With grdTransactions
                .DataSource = value
            End With
        End Set
    End Property

    Private Sub ddGoto_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ddGoto.ButtonClick
        Me.GoToGLRecord()
    End Sub

    Public Sub GoToGLRecord() Implements IInvoiceSearch.GoToGLRecord
        ' Group rows, or no focused row in an empty grid, are not data rows, so nothing is
        ' captured and the dialog stays open.
        If Not gvTransactions.IsDataRow(gvTransactions.FocusedRowHandle) Then Return
        Me._gLGUID = CType(gvTransactions.GetFocusedRowCellValue(colGLGUID), System.Guid)
        Me._clientGUID = CType(gvTransactions.GetFocusedRowCellValue(colClientGUID), System.Guid)
        Me._transactionTypeID = CType(gvTransactions.GetFocusedRowCellValue(colGLTransactionTypeID), TransactionType)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public WriteOnly Property TransactionTypeList() As System.Data.DataTable Implements IInvoiceSearch.TransactionTypeList
        Set(ByVal value As System.Data.DataTable)
            With ddTransactionType
                .DataSource = value
                ' The second column becomes the display text and the first the key, so the
                ' presenter's table must list the ID column first.
                .DisplayMember = value.Columns(1).ColumnName
                .ValueMember = value.Columns(0).ColumnName
            End With
        End Set
    End Property

#End Region

End Class
