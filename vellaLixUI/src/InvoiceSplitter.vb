' Lets the user split a consultation total between the client and a chosen third-party biller,
' then closes with OK or Cancel. The constructor stores the total, shows it in the client and
' total boxes, and then creates the presenter with this form as its view. Editing the third-party
' amount sets the client amount to the remainder, stores both amounts and turns OK on or off. OK
' checks for a third-party selection and for stored amounts that add up to the total. Callers read
' the results through the IInvoiceSplitter properties.
Imports System.windows.forms
Imports DevExpress.XtraEditors



Public Class InvoiceSplitter
    Implements IInvoiceSplitter

    Private presenter As InvoiceSplitterPresenter

    ''' <summary>
    ''' These fields are set only in txtThirdPartyAmount_EditValueChanged. Both stay 0 until the third-party
    ''' amount is edited, even though the client box shows the full total.
    ''' </summary>
    Private _clientAmount As Decimal
    Private _thirdPartyAmount As Decimal
    Private _totalAmount As Decimal

    Private _clientGUID As Guid

    Sub New(ByVal lClientGUID As Guid, ByVal lTotalAmount As Decimal)

        InitializeComponent()
        Icon = My.Resources.mp16

        _clientGUID = lClientGUID
        _totalAmount = lTotalAmount
        Me.txtClientAmount.EditValue = Me._totalAmount
        Me.txtTotal.EditValue = Me._totalAmount
        ' The presenter is created after the GUID and total are stored, so both are already set if
        ' it reads them through the view while it is being constructed.
        Me.presenter = New InvoiceSplitterPresenter(Me)

    End Sub


#Region "Properties"


    Public Property ClientAmount() As Decimal Implements IInvoiceSplitter.ClientAmount
        Get
            Return Me._clientAmount
        End Get
        Set(ByVal value As Decimal)
            Me._clientAmount = value
        End Set
    End Property

    Public Property ThirdPartyAmount() As Decimal Implements IInvoiceSplitter.ThirdPartyAmount
        Get
            Return Me._thirdPartyAmount
        End Get
        Set(ByVal value As Decimal)
            Me._thirdPartyAmount = value
        End Set
    End Property

    Public Property ThirdPartyGuid() As Guid Implements IInvoiceSplitter.ThirdPartyGuid
        Get
            ' Returning Nothing from a Guid property gives Guid.Empty, so having no selection
            ' reads as the empty GUID.
            If Me.dd3rdParty.EditValue Is Nothing Then Return Nothing
            Dim lClientGuid = Me.dd3rdParty.EditValue
            If lClientGuid Is Nothing Then Return Nothing
            ' CType unboxes EditValue, so the lookup must hold a Guid; the ValueMember set in
            ' ThirdPartyBillerList provides one.
            Return CType(lClientGuid, Guid)
        End Get
        Set(ByVal value As Guid)
            Me.dd3rdParty.EditValue = value
        End Set
    End Property

    Public WriteOnly Property ThirdPartyBillerList() As vellaLix.MPBF.dpClientListDataSet Implements IInvoiceSplitter.ThirdPartyBillerList
        Set(ByVal value As vellaLix.MPBF.dpClientListDataSet)
            With Me.dd3rdParty.Properties
                .DataSource = value.Client
                ' The ValueMember is the client GUID column, so a selection puts that client's
                ' GUID into EditValue.
                .ValueMember = value.Client.ClientGUIDColumn.ColumnName

                ' The application setting picks the name order used as the display member, and the
                ' other name column is hidden; both columns must exist under these exact names in
                ' the lookup's column collection.
                Select Case My.MyApplication.LANNEVEL.ClientNameLastFirst
                    Case False
                        .DisplayMember = value.Client.ClientFirstLastNameColumn.ColumnName
                        Me.dd3rdParty.Properties.Columns.Item("ClientLastFirstName").Visible = False
                    Case True
                        .DisplayMember = value.Client.ClientLastFirstNameColumn.ColumnName
                        Me.dd3rdParty.Properties.Columns.Item("ClientFirstLastName").Visible = False
                End Select

            End With
        End Set
    End Property

    Public Property ClientGUID() As Guid Implements IInvoiceSplitter.ClientGUID
        Get
            Return Me._clientGUID
        End Get
        Set(ByVal value As Guid)
            Me._clientGUID = value
        End Set
    End Property

#End Region

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click


        ' Only a non-empty GUID jumps to PassedValidation; with no selection Guid.Empty falls
        ' through to the warning.
        If Not IsNothing(Me.ThirdPartyGuid) Then
            Dim lEmptyGUID As Guid = Guid.Empty
            If Not (lEmptyGUID.Equals(Me.ThirdPartyGuid)) Then GoTo PassedValidation
        End If

        XtraMessageBox.Show("Please select a Third Party to be Invoiced before continuing", _
                            "Third Party not selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub

PassedValidation:


        If IsNothing(Me.ClientAmount) OrElse IsNothing(Me.ThirdPartyAmount) Then
            XtraMessageBox.Show("Please enter amounts in both the Client and Third Party Amount fields", _
                                "Values Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        ElseIf (Me.ClientAmount + Me.ThirdPartyAmount) <> Me._totalAmount Then
            XtraMessageBox.Show( _
                "Client + Third Party Amounts must equal the Amount to be charged for the Consultation", _
                "Values don't add to total", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If


    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub txtThirdPartyAmount_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThirdPartyAmount.EditValueChanged

        ' A cleared or non-numeric box disables OK, and the stored amounts keep their last values.
        If Not IsNumeric(Me.txtClientAmount.EditValue) OrElse Not IsNumeric(Me.txtThirdPartyAmount.EditValue) Then
            Me.btnOK.Enabled = False
            Return
        End If


        Me.ThirdPartyAmount = CType(Me.txtThirdPartyAmount.EditValue, Decimal)
        ' The client box always gets the remainder. For example, a total of 100 with a third-party
        ' amount of 130 gives -30.
        Me.txtClientAmount.EditValue = Me._totalAmount - Me.ThirdPartyAmount
        Me.ClientAmount = CType(Me.txtClientAmount.EditValue, Decimal)
        Dim lTotalTest As Decimal = Me.ClientAmount + Me.ThirdPartyAmount

        ' OK is on only when both amounts are non-negative, so the third-party amount must fall
        ' between 0 and the total.
        Me.btnOK.Enabled = (Me.ThirdPartyAmount >= 0D AndAlso Me.ClientAmount >= 0D)

    End Sub

End Class
