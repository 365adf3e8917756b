<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentTemplate
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.LOGO_TEXT = New DevExpress.XtraReports.UI.XRLabel()
        Me.ABNValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PaymentIDValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PaymentDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ClientFullName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ClientAddressLine1Value = New DevExpress.XtraReports.UI.XRLabel()
        Me.ClientAddressLine2Value = New DevExpress.XtraReports.UI.XRLabel()
        Me.ClientSuburbPostcode = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PaidAmount = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PaymentType = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.UserFullName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.InvoiceIDValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.InvoiceDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReferrerFullName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReferrerProviderNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReferralDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.ItemDescriptionValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.ItemQty = New DevExpress.XtraReports.UI.XRLabel()
        Me.ItemTotalAmount = New DevExpress.XtraReports.UI.XRLabel()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LOGO_TEXT, Me.ABNValue, Me.lblTitle, Me.XrLabel1, Me.PaymentIDValue, Me.XrLabel2, Me.PaymentDate, Me.XrLabel3, Me.ClientFullName, Me.ClientAddressLine1Value, Me.ClientAddressLine2Value, Me.ClientSuburbPostcode, Me.XrLabel4, Me.PaidAmount, Me.XrLabel5, Me.PaymentType, Me.XrLabel6, Me.UserFullName, Me.XrLabel7, Me.InvoiceIDValue, Me.XrLabel8, Me.InvoiceDate, Me.XrLabel9, Me.ReferrerFullName, Me.XrLabel10, Me.ReferrerProviderNo, Me.XrLabel11, Me.ReferralDate})
        Me.ReportHeader.HeightF = 385.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ItemDescriptionValue, Me.ItemQty, Me.ItemTotalAmount})
        Me.Detail.HeightF = 20.0!
        Me.Detail.Name = "Detail"
        '
        'LOGO_TEXT
        '
        Me.LOGO_TEXT.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.LOGO_TEXT.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.LOGO_TEXT.Name = "LOGO_TEXT"
        Me.LOGO_TEXT.SizeF = New System.Drawing.SizeF(650.0!, 30.0!)
        Me.LOGO_TEXT.Text = "LOGO_TEXT"
        '
        'ABNValue
        '
        Me.ABNValue.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 30.0!)
        Me.ABNValue.Name = "ABNValue"
        Me.ABNValue.SizeF = New System.Drawing.SizeF(650.0!, 20.0!)
        Me.ABNValue.Text = "ABNValue"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 60.0!)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.SizeF = New System.Drawing.SizeF(650.0!, 25.0!)
        Me.lblTitle.Text = "Payment Receipt"
        '
        'XrLabel1
        '
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 95.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel1.Text = "Receipt No:"
        '
        'PaymentIDValue
        '
        Me.PaymentIDValue.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 95.0!)
        Me.PaymentIDValue.Name = "PaymentIDValue"
        Me.PaymentIDValue.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.PaymentIDValue.Text = "PaymentIDValue"
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 115.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel2.Text = "Date:"
        '
        'PaymentDate
        '
        Me.PaymentDate.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 115.0!)
        Me.PaymentDate.Name = "PaymentDate"
        Me.PaymentDate.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.PaymentDate.Text = "PaymentDate"
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 135.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel3.Text = "Received from:"
        '
        'ClientFullName
        '
        Me.ClientFullName.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 135.0!)
        Me.ClientFullName.Name = "ClientFullName"
        Me.ClientFullName.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ClientFullName.Text = "ClientFullName"
        '
        'ClientAddressLine1Value
        '
        Me.ClientAddressLine1Value.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 155.0!)
        Me.ClientAddressLine1Value.Name = "ClientAddressLine1Value"
        Me.ClientAddressLine1Value.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ClientAddressLine1Value.Text = "ClientAddressLine1Value"
        '
        'ClientAddressLine2Value
        '
        Me.ClientAddressLine2Value.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 175.0!)
        Me.ClientAddressLine2Value.Name = "ClientAddressLine2Value"
        Me.ClientAddressLine2Value.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ClientAddressLine2Value.Text = "ClientAddressLine2Value"
        '
        'ClientSuburbPostcode
        '
        Me.ClientSuburbPostcode.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 195.0!)
        Me.ClientSuburbPostcode.Name = "ClientSuburbPostcode"
        Me.ClientSuburbPostcode.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ClientSuburbPostcode.Text = "ClientSuburbPostcode"
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 215.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel4.Text = "Amount:"
        '
        'PaidAmount
        '
        Me.PaidAmount.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 215.0!)
        Me.PaidAmount.Name = "PaidAmount"
        Me.PaidAmount.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.PaidAmount.Text = "PaidAmount"
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 235.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel5.Text = "Payment type:"
        '
        'PaymentType
        '
        Me.PaymentType.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 235.0!)
        Me.PaymentType.Name = "PaymentType"
        Me.PaymentType.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.PaymentType.Text = "PaymentType"
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 255.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel6.Text = "Received by:"
        '
        'UserFullName
        '
        Me.UserFullName.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 255.0!)
        Me.UserFullName.Name = "UserFullName"
        Me.UserFullName.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.UserFullName.Text = "UserFullName"
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 275.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel7.Text = "Invoice No:"
        '
        'InvoiceIDValue
        '
        Me.InvoiceIDValue.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 275.0!)
        Me.InvoiceIDValue.Name = "InvoiceIDValue"
        Me.InvoiceIDValue.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.InvoiceIDValue.Text = "InvoiceIDValue"
        '
        'XrLabel8
        '
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 295.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel8.Text = "Invoice date:"
        '
        'InvoiceDate
        '
        Me.InvoiceDate.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 295.0!)
        Me.InvoiceDate.Name = "InvoiceDate"
        Me.InvoiceDate.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.InvoiceDate.Text = "InvoiceDate"
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 315.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel9.Text = "Referrer:"
        '
        'ReferrerFullName
        '
        Me.ReferrerFullName.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 315.0!)
        Me.ReferrerFullName.Name = "ReferrerFullName"
        Me.ReferrerFullName.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ReferrerFullName.Text = "ReferrerFullName"
        '
        'XrLabel10
        '
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 335.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel10.Text = "Provider No:"
        '
        'ReferrerProviderNo
        '
        Me.ReferrerProviderNo.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 335.0!)
        Me.ReferrerProviderNo.Name = "ReferrerProviderNo"
        Me.ReferrerProviderNo.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ReferrerProviderNo.Text = "ReferrerProviderNo"
        '
        'XrLabel11
        '
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 355.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        Me.XrLabel11.Text = "Referral date:"
        '
        'ReferralDate
        '
        Me.ReferralDate.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 355.0!)
        Me.ReferralDate.Name = "ReferralDate"
        Me.ReferralDate.SizeF = New System.Drawing.SizeF(500.0!, 20.0!)
        Me.ReferralDate.Text = "ReferralDate"
        '
        'ItemDescriptionValue
        '
        Me.ItemDescriptionValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemDescription", "")})
        Me.ItemDescriptionValue.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.ItemDescriptionValue.Name = "ItemDescriptionValue"
        Me.ItemDescriptionValue.SizeF = New System.Drawing.SizeF(400.0!, 20.0!)
        '
        'ItemQty
        '
        Me.ItemQty.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemQuantity", "")})
        Me.ItemQty.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 0.0!)
        Me.ItemQty.Name = "ItemQty"
        Me.ItemQty.SizeF = New System.Drawing.SizeF(100.0!, 20.0!)
        '
        'ItemTotalAmount
        '
        Me.ItemTotalAmount.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemTotal", "{0:$0.00}")})
        Me.ItemTotalAmount.LocationFloat = New DevExpress.Utils.PointFloat(500.0!, 0.0!)
        Me.ItemTotalAmount.Name = "ItemTotalAmount"
        Me.ItemTotalAmount.SizeF = New System.Drawing.SizeF(150.0!, 20.0!)
        '
        'PaymentTemplate
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.ReportHeader, Me.Detail})
        Me.DataMember = "InvoicesItems"
        Me.PaperKind = System.Drawing.Printing.PaperKind.A5

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents LOGO_TEXT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ABNValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitle As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PaymentIDValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PaymentDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ClientFullName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ClientAddressLine1Value As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ClientAddressLine2Value As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ClientSuburbPostcode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PaidAmount As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PaymentType As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents UserFullName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents InvoiceIDValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents InvoiceDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReferrerFullName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReferrerProviderNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReferralDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ItemDescriptionValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ItemQty As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ItemTotalAmount As DevExpress.XtraReports.UI.XRLabel
End Class
