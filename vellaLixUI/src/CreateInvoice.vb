' A dialog that lets the user choose whether an invoice goes to the client or to a third party.
' The constructor stores the client GUID first, and Load then creates a CreateInvoicePresenter
' with this form as its view. The presenter can then fill the third-party lookup through
' ThirdPartyList and preselect a payer through ThirdPartyBillableGUID. OK closes with
' DialogResult.OK only after a third-party invoice has a payer chosen, so the caller can then read
' ClientOrThirdPartyInvoice and ThirdPartyGUID.
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.Utils.Drawing
Imports vellaLix.MPPresenter

Public Class CreateInvoice
    Implements ICreateInvoice
    Dim presenter As CreateInvoicePresenter

    Private _clientGUID As System.Guid
    Public Property ClientGUID() As System.Guid Implements MPPresenter.ICreateInvoice.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As System.Guid)
            _clientGUID = value
        End Set
    End Property

    ''' <summary>
    ''' Shows and enables the third-party lookup only for third-party invoices. Any other value
    ''' leaves the lookup's visibility and enabled state unchanged.
    ''' </summary>
    Private Sub rgrpInvoiceType_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgrpInvoiceType.EditValueChanged

        Select Case CInt(rgrpInvoiceType.EditValue)
            Case Is = ApplicationEnums.ClientType.ClientInvoice
                dd3rdPartyLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                dd3rdParty.Enabled = False
            Case Is = ApplicationEnums.ClientType.ThirdPartyInvoice
                dd3rdPartyLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                dd3rdParty.Enabled = True
        End Select


    End Sub

    ''' <summary>
    ''' Binds the lookup to the client table's default view, keyed by ClientGUID. The application's
    ''' name-order setting picks the display column and the sort column together, and hides the
    ''' other name column so the list shows one name format.
    ''' </summary>
    Public WriteOnly Property ThirdPartyList() As MPBF.dpClientListDataSet Implements MPPresenter.ICreateInvoice.ThirdPartyList
        Set(ByVal value As MPBF.dpClientListDataSet)
            Dim v As System.Data.DataView
            With dd3rdParty.Properties
                v = value.Client.DefaultView
                .ValueMember = value.Client.ClientGUIDColumn.ColumnName
                Select Case My.MyApplication.LANNEVEL.ClientNameLastFirst
                    Case Is = False
                        .DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName
                        v.Sort = "ClientFirstLastName"
                        dd3rdParty.Properties.Columns("ClientLastFirstName").Visible = False
                    Case Is = True
                        .DisplayMember = value.Client.ClientLastFirstNameColumn.ColumnName
                        v.Sort = "ClientLastFirstName"
                        dd3rdParty.Properties.Columns("ClientFirstLastName").Visible = False
                End Select
                .DataSource = v
            End With
        End Set
    End Property

    Property ClientOrThirdPartyInvoice() As ApplicationEnums.ClientType Implements MPPresenter.ICreateInvoice.ClientOrThirdPartyInvoice
        Get
            ' Assumes the radio group's EditValue converts to an integer matching a ClientType
            ' member.
            Return CType(CInt(rgrpInvoiceType.EditValue), ApplicationEnums.ClientType)
        End Get
        Set(ByVal value As ApplicationEnums.ClientType)
            rgrpInvoiceType.EditValue = CInt(value)
        End Set
    End Property

    Property ThirdPartyGUID() As System.Guid Implements MPPresenter.ICreateInvoice.ThirdPartyGUID
        Get
            ' Gives Guid.Empty when nothing is selected. DirectCast relies on EditValue holding a
            ' Guid, which the ClientGUID value member supplies.
            If dd3rdParty.EditValue Is Nothing Then Return System.Guid.Empty
            Dim v = dd3rdParty.EditValue
            If v Is Nothing Then
                Return System.Guid.Empty
            Else
                Return DirectCast(v, Guid)
            End If
        End Get
        Set(ByVal value As System.Guid)
            dd3rdParty.EditValue = value
        End Set
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Only third-party invoices need a payer. Returning early keeps the dialog open so the
        ' user can pick one.
        If ClientOrThirdPartyInvoice = ApplicationEnums.ClientType.ThirdPartyInvoice Then
            If IsNothing(ThirdPartyGUID) OrElse System.Guid.Empty.Equals(ThirdPartyGUID) Then
                XtraMessageBox.Show("Please select a Third Party to be Invoiced before continuing", "Third Party not selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CreateInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.mp16
        ' Built here, after the constructor has set _clientGUID, so the presenter can read
        ' ClientGUID from the view.
        presenter = New CreateInvoicePresenter(Me)
    End Sub
    Sub New(ByVal clientGUID As Guid)
        MyBase.New()
        ' This call is required by the windows form designer
        InitializeComponent()
        ' Writes the field directly, so the ClientGUID setter does not run.
        Me._clientGUID = clientGUID
    End Sub

    Public WriteOnly Property ThirdPartyBillableGUID() As System.Guid Implements MPPresenter.ICreateInvoice.ThirdPartyBillableGUID
        Set(ByVal value As System.Guid)
            dd3rdParty.EditValue = value
            ' A non-empty GUID, such as a stored billable third party, switches the type to
            ' third-party invoice. Guid.Empty falls back to client invoice. Changing the radio
            ' value raises EditValueChanged, which updates the lookup's visibility.
            If Not System.Guid.Empty.Equals(value) Then
                rgrpInvoiceType.EditValue = CInt(ApplicationEnums.ClientType.ThirdPartyInvoice)
            Else
                rgrpInvoiceType.EditValue = CInt(ApplicationEnums.ClientType.ClientInvoice)
            End If
        End Set
    End Property
End Class
