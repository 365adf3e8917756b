''' <summary>
''' The payment receipt PaymentHelper fills and prints: the practice name, the payment, who paid and
''' received it, the invoice it pays and its referral in the header, one detail line per invoice item.
''' A layout file loaded over it (LoadPaymentTemplate) keeps these control names.
''' </summary>
Public Class PaymentTemplate

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
