' Dialog that asks for the payment method of a payment about to be generated, and whether that
' method becomes the client's preferred one. The amount box and its label are shown only when
' ShowPaymentAmount is set. The presenter is built last and works through the
' IInvoicePaymentMethod members: it fills the lookup through PaymentTypeList, and the caller reads
' the chosen GUID, the preferred flag and the amount after the dialog closes. InvoiceView opens it
' with False and uses the method only after OK with a non-empty GUID.
Imports DevExpress.XtraEditors

''' <summary>
''' Asks for the payment method of a payment about to be generated, and whether it becomes the
''' client's preferred method. With ShowPaymentAmount the amount is asked for too.
''' </summary>
Public Class InvoicePaymentMethod
    Inherits XtraForm
    Implements MPPresenter.IInvoicePaymentMethod

    ''' <summary>
    ''' This starts as the constructor's ClientGUID. The ClientGUID property can replace it later.
    ''' </summary>
    Private _clientGUID As Guid
    Private presenter As MPPresenter.InvoicePaymentMethodPresenter
    Private ddPaymentType As New LookUpEdit With {.Location = New Point(120, 12), .Width = 220}
    Private chkSetAsPreferred As New CheckEdit With {.Location = New Point(120, 40), .Width = 220}
    ''' <summary>
    ''' The amount box is hidden unless ShowPaymentAmount is set, but PaymentAmount still reads it.
    ''' </summary>
    Private txtPaymentAmount As New TextEdit With {.Location = New Point(120, 66), .Width = 120}

    Public Sub New(ByVal ClientGUID As Guid, ByVal ShowPaymentAmount As Boolean)
        Text = "Payment Method"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(360, 134)
        _clientGUID = ClientGUID
        chkSetAsPreferred.Properties.Caption = "Set as the Client's preferred type"
        txtPaymentAmount.Visible = ShowPaymentAmount
        Dim lblAmount As New LabelControl With {.Text = "Amount", .Location = New Point(12, 69), .Visible = ShowPaymentAmount}
        ' OK and Cancel close the dialog through their DialogResult. AcceptButton and CancelButton
        ' tie them to Enter and Escape.
        Dim btnOK As New SimpleButton With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(184, 100), .Width = 75}
        Dim btnCancel As New SimpleButton With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(265, 100), .Width = 75}
        Controls.AddRange(New Control() {New LabelControl With {.Text = "Payment Method", .Location = New Point(12, 15)}, ddPaymentType, chkSetAsPreferred, lblAmount, txtPaymentAmount, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' The presenter is created after every control exists, so any view member it touches
        ' already has its control.
        presenter = New MPPresenter.InvoicePaymentMethodPresenter(Me)
    End Sub

    Public Property PaymentMethodTypeGUID() As Guid Implements MPPresenter.IInvoicePaymentMethod.PaymentMethodTypeGUID
        Get
            ' Both no selection and DBNull come back as Guid.Empty, which InvoiceView treats as no
            ' method chosen.
            If IsNothing(ddPaymentType.EditValue) OrElse IsDBNull(ddPaymentType.EditValue) Then Return Guid.Empty
            Return CType(ddPaymentType.EditValue, Guid)
        End Get
        Set(ByVal value As Guid)
            ddPaymentType.EditValue = value
        End Set
    End Property

    Public ReadOnly Property SetAsPreferredType() As Boolean Implements MPPresenter.IInvoicePaymentMethod.SetAsPreferredType
        Get
            Return chkSetAsPreferred.Checked
        End Get
    End Property

    Public Property PaymentAmount() As Decimal Implements MPPresenter.IInvoicePaymentMethod.PaymentAmount
        Get
            Dim amount As Decimal
            ' If parsing fails the result is 0. For example "12.50" gives 12.50 and "abc" gives 0.
            ' Parsing uses the current culture.
            Decimal.TryParse(txtPaymentAmount.Text, amount)
            Return amount
        End Get
        Set(ByVal value As Decimal)
            txtPaymentAmount.EditValue = value
        End Set
    End Property

    Public WriteOnly Property PaymentTypeList() As MPBF.PaymentTypesDataSet Implements MPPresenter.IInvoicePaymentMethod.PaymentTypeList
        Set(ByVal value As MPBF.PaymentTypesDataSet)
            With ddPaymentType.Properties
                ' The value member is the GUID column, so EditValue holds a payment type GUID and
                ' PaymentMethodTypeGUID can cast it directly.
                .DataSource = value.PaymentTypes
                .DisplayMember = value.PaymentTypes.PaymentTypeColumn.ColumnName
                .ValueMember = value.PaymentTypes.PaymentTypeGUIDColumn.ColumnName
                .ShowHeader = False
            End With
        End Set
    End Property

    Public Property ClientGUID() As Guid Implements MPPresenter.IInvoicePaymentMethod.ClientGUID
        Get
            Return _clientGUID
        End Get
        Set(ByVal value As Guid)
            _clientGUID = value
        End Set
    End Property
End Class
