Partial Class InvTemp
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Microsoft Visual Basic Designer
    'It can be modified using the Microsoft Visual Basic Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InvTemp))
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.LOGO_TEXT = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblLocation = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.ItemNettPrice = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ItemQty = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrControlStyle4 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.PracticeLocationPhone = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrRichText3 = New DevExpress.XtraReports.UI.XRRichText()
        Me.Logo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.PracticeLocationAddress1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.ClientFullName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrPanel4 = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.InvoiceItemsTable = New DevExpress.XtraReports.UI.XRTable()
        Me.XrRichText1 = New DevExpress.XtraReports.UI.XRRichText()
        Me.lblDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PracticeNameValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrControlStyle2 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.xrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTable5 = New DevExpress.XtraReports.UI.XRTable()
        Me.lblInvoiceNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.PractionerQuals1Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.PractitionerDetailsTable = New DevExpress.XtraReports.UI.XRTable()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.ClientAddressLine2Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRichText2 = New DevExpress.XtraReports.UI.XRRichText()
        Me.InvoiceIDValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.PractionerQuals2Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ABNValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.PractitionerProviderNumberValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ToFromTable = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ShowAPDLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.lblClientFullName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPanel3 = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.ClientAddressLine1Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PractionerName1Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.LOGO_HERE = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.lblABN = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblAddressLine2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.InvoiceDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PracticeLocationAddress2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ItemDescriptionValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ClientSuburbPostcode = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblProvider = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ItemTotalAmount = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ItemGSTAmount = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrControlStyle3 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.lblAddressLine1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrRichText3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InvoiceItemsTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrRichText1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PractitionerDetailsTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrRichText2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ToFromTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Dpi = 254.0!
        Me.XrTableCell25.Location = New System.Drawing.Point(804, 0)
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell25.Size = New System.Drawing.Size(276, 64)
        Me.XrTableCell25.Text = "Price"
        '
        'LOGO_TEXT
        '
        Me.LOGO_TEXT.Dpi = 254.0!
        Me.LOGO_TEXT.Font = New System.Drawing.Font("Tahoma", 30.0!)
        Me.LOGO_TEXT.Location = New System.Drawing.Point(0, 21)
        Me.LOGO_TEXT.Name = "LOGO_TEXT"
        Me.LOGO_TEXT.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.LOGO_TEXT.ParentStyleUsing.UseFont = False
        Me.LOGO_TEXT.Size = New System.Drawing.Size(931, 339)
        Me.LOGO_TEXT.Text = "vellaLix this is some test text"
        '
        'xrLabel20
        '
        Me.xrLabel20.Dpi = 254.0!
        Me.xrLabel20.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.xrLabel20.Location = New System.Drawing.Point(952, 233)
        Me.xrLabel20.Name = "xrLabel20"
        Me.xrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrLabel20.ParentStyleUsing.UseFont = False
        Me.xrLabel20.Size = New System.Drawing.Size(106, 64)
        Me.xrLabel20.Text = "ABN:  "
        '
        'lblLocation
        '
        Me.lblLocation.Dpi = 254.0!
        Me.lblLocation.Location = New System.Drawing.Point(190, 127)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblLocation.ParentStyleUsing.UseBorders = False
        Me.lblLocation.Size = New System.Drawing.Size(424, 63)
        Me.lblLocation.StyleName = "XrControlStyle3"
        Me.lblLocation.Text = "LocationName"
        '
        'xrTableRow13
        '
        Me.xrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.PractionerName1Value})
        Me.xrTableRow13.Dpi = 254.0!
        Me.xrTableRow13.Name = "xrTableRow13"
        Me.xrTableRow13.Size = New System.Drawing.Size(1566, 57)
        '
        'XrTableCell8
        '
        Me.XrTableCell8.BackColor = System.Drawing.Color.DarkGray
        Me.XrTableCell8.Dpi = 254.0!
        Me.XrTableCell8.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell8.Location = New System.Drawing.Point(1418, 0)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell8.ParentStyleUsing.UseBackColor = False
        Me.XrTableCell8.ParentStyleUsing.UseFont = False
        Me.XrTableCell8.Size = New System.Drawing.Size(170, 64)
        Me.XrTableCell8.Text = "TOTAL"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LOGO_TEXT, Me.xrLabel8, Me.InvoiceIDValue, Me.InvoiceDate, Me.xrLabel18, Me.ABNValue, Me.xrLabel20, Me.xrLabel21, Me.LOGO_HERE})
        Me.ReportHeader.Dpi = 254.0!
        Me.ReportHeader.Height = 423
        Me.ReportHeader.Name = "ReportHeader"
        Me.ReportHeader.ParentStyleUsing.UseBorders = False
        '
        'XrTable3
        '
        Me.XrTable3.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable3.Dpi = 254.0!
        Me.XrTable3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTable3.Location = New System.Drawing.Point(0, 0)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.ParentStyleUsing.UseBorders = False
        Me.XrTable3.ParentStyleUsing.UseFont = False
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.XrTable3.Size = New System.Drawing.Size(1545, 63)
        '
        'XrLabel2
        '
        Me.XrLabel2.Dpi = 254.0!
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.Location = New System.Drawing.Point(0, 64)
        Me.XrLabel2.Multiline = True
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel2.ParentStyleUsing.UseFont = False
        Me.XrLabel2.Size = New System.Drawing.Size(847, 126)
        Me.XrLabel2.Text = "Some text - perhaps your Name and accreditations"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ShowAPDLogo, Me.PractitionerDetailsTable, Me.XrLabel10})
        Me.PageFooter.Dpi = 254.0!
        Me.PageFooter.Height = 1208
        Me.PageFooter.Name = "PageFooter"
        '
        'ItemNettPrice
        '
        Me.ItemNettPrice.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemNettPrice", "{0:$0.00}")})
        Me.ItemNettPrice.Dpi = 254.0!
        Me.ItemNettPrice.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.ItemNettPrice.Location = New System.Drawing.Point(1080, 0)
        Me.ItemNettPrice.Name = "ItemNettPrice"
        Me.ItemNettPrice.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ItemNettPrice.ParentStyleUsing.UseFont = False
        Me.ItemNettPrice.Size = New System.Drawing.Size(166, 105)
        Me.ItemNettPrice.Text = "ItemNettPrice"
        '
        'ItemQty
        '
        Me.ItemQty.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemQuantity", "")})
        Me.ItemQty.Dpi = 254.0!
        Me.ItemQty.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.ItemQty.Location = New System.Drawing.Point(974, 0)
        Me.ItemQty.Name = "ItemQty"
        Me.ItemQty.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ItemQty.ParentStyleUsing.UseFont = False
        Me.ItemQty.Size = New System.Drawing.Size(106, 105)
        Me.ItemQty.Text = "ItemQty"
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell20, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23})
        Me.XrTableRow3.Dpi = 254.0!
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Size = New System.Drawing.Size(1589, 58)
        '
        'XrControlStyle4
        '
        Me.XrControlStyle4.BackColor = System.Drawing.Color.LightGray
        Me.XrControlStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrControlStyle4.Name = "XrControlStyle4"
        '
        'XrLabel6
        '
        Me.XrLabel6.Dpi = 254.0!
        Me.XrLabel6.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel6.ParentStyleUsing.UseBorders = False
        Me.XrLabel6.Size = New System.Drawing.Size(106, 59)
        Me.XrLabel6.StyleName = "XrControlStyle1"
        Me.XrLabel6.Text = "To:"
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell22.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemQuantity", "")})
        Me.XrTableCell22.Dpi = 254.0!
        Me.XrTableCell22.Location = New System.Drawing.Point(1080, 0)
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell22.ParentStyleUsing.UseBorders = False
        Me.XrTableCell22.Size = New System.Drawing.Size(255, 58)
        Me.XrTableCell22.Text = "XrTableCell22"
        '
        'XrLabel9
        '
        Me.XrLabel9.Dpi = 254.0!
        Me.XrLabel9.Location = New System.Drawing.Point(0, 127)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel9.ParentStyleUsing.UseBorders = False
        Me.XrLabel9.Size = New System.Drawing.Size(190, 63)
        Me.XrLabel9.StyleName = "XrControlStyle1"
        Me.XrLabel9.Text = "Location:"
        '
        'xrTableRow11
        '
        Me.xrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ClientSuburbPostcode, Me.PracticeLocationPhone})
        Me.xrTableRow11.Dpi = 254.0!
        Me.xrTableRow11.Name = "xrTableRow11"
        Me.xrTableRow11.Size = New System.Drawing.Size(1588, 55)
        '
        'PracticeLocationPhone
        '
        Me.PracticeLocationPhone.Dpi = 254.0!
        Me.PracticeLocationPhone.Location = New System.Drawing.Point(761, 0)
        Me.PracticeLocationPhone.Name = "PracticeLocationPhone"
        Me.PracticeLocationPhone.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PracticeLocationPhone.Size = New System.Drawing.Size(827, 55)
        Me.PracticeLocationPhone.Text = "LocationPhone"
        '
        'Detail
        '
        Me.Detail.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.InvoiceItemsTable})
        Me.Detail.Dpi = 254.0!
        Me.Detail.Height = 105
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        Me.Detail.ParentStyleUsing.UseBorders = False
        '
        'XrTable4
        '
        Me.XrTable4.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable4.Dpi = 254.0!
        Me.XrTable4.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.XrTable4.Location = New System.Drawing.Point(0, 339)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.ParentStyleUsing.UseBorders = False
        Me.XrTable4.ParentStyleUsing.UseFont = False
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow16})
        Me.XrTable4.Size = New System.Drawing.Size(1588, 64)
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Dpi = 254.0!
        Me.XrTableCell27.Location = New System.Drawing.Point(1334, 0)
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell27.Size = New System.Drawing.Size(254, 64)
        Me.XrTableCell27.Text = "Total"
        '
        'XrRichText3
        '
        Me.XrRichText3.Dpi = 254.0!
        Me.XrRichText3.Location = New System.Drawing.Point(868, 106)
        Me.XrRichText3.Name = "XrRichText3"
        Me.XrRichText3.RtfText = CType(resources.GetObject("XrRichText3.RtfText"), DevExpress.XtraReports.UI.SerializableString)
        Me.XrRichText3.Size = New System.Drawing.Size(402, 508)
        '
        'Logo
        '
        Me.Logo.Dpi = 254.0!
        Me.Logo.Image = CType(resources.GetObject("Logo.Image"), System.Drawing.Image)
        Me.Logo.Location = New System.Drawing.Point(1185, 0)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(395, 254)
        Me.Logo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'PracticeLocationAddress1
        '
        Me.PracticeLocationAddress1.Dpi = 254.0!
        Me.PracticeLocationAddress1.Location = New System.Drawing.Point(761, 0)
        Me.PracticeLocationAddress1.Name = "PracticeLocationAddress1"
        Me.PracticeLocationAddress1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PracticeLocationAddress1.Size = New System.Drawing.Size(827, 55)
        Me.PracticeLocationAddress1.Text = "LocationAddressLine1"
        '
        'XrPanel1
        '
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4})
        Me.XrPanel1.Dpi = 254.0!
        Me.XrPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Size = New System.Drawing.Size(847, 402)
        '
        'ClientFullName
        '
        Me.ClientFullName.Dpi = 254.0!
        Me.ClientFullName.Location = New System.Drawing.Point(0, 0)
        Me.ClientFullName.Name = "ClientFullName"
        Me.ClientFullName.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ClientFullName.Size = New System.Drawing.Size(762, 55)
        Me.ClientFullName.Text = "ClientFullName"
        '
        'XrPanel4
        '
        Me.XrPanel4.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrPanel4.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel7, Me.lblLocation, Me.lblProvider, Me.XrLabel9})
        Me.XrPanel4.Dpi = 254.0!
        Me.XrPanel4.Location = New System.Drawing.Point(974, 593)
        Me.XrPanel4.Name = "XrPanel4"
        Me.XrPanel4.ParentStyleUsing.UseBorders = False
        Me.XrPanel4.Size = New System.Drawing.Size(614, 191)
        '
        'XrTableCell1
        '
        Me.XrTableCell1.BackColor = System.Drawing.Color.DarkGray
        Me.XrTableCell1.Dpi = 254.0!
        Me.XrTableCell1.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell1.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell1.ParentStyleUsing.UseBackColor = False
        Me.XrTableCell1.ParentStyleUsing.UseFont = False
        Me.XrTableCell1.Size = New System.Drawing.Size(974, 64)
        Me.XrTableCell1.Text = "Description"
        '
        'InvoiceItemsTable
        '
        Me.InvoiceItemsTable.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.InvoiceItemsTable.Dpi = 254.0!
        Me.InvoiceItemsTable.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.InvoiceItemsTable.Location = New System.Drawing.Point(0, 0)
        Me.InvoiceItemsTable.Name = "InvoiceItemsTable"
        Me.InvoiceItemsTable.ParentStyleUsing.UseBorders = False
        Me.InvoiceItemsTable.ParentStyleUsing.UseFont = False
        Me.InvoiceItemsTable.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.InvoiceItemsTable.Size = New System.Drawing.Size(1588, 105)
        '
        'XrRichText1
        '
        Me.XrRichText1.Dpi = 254.0!
        Me.XrRichText1.Location = New System.Drawing.Point(0, 106)
        Me.XrRichText1.Name = "XrRichText1"
        Me.XrRichText1.RtfText = CType(resources.GetObject("XrRichText1.RtfText"), DevExpress.XtraReports.UI.SerializableString)
        Me.XrRichText1.Size = New System.Drawing.Size(423, 508)
        '
        'lblDate
        '
        Me.lblDate.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.InvoiceDate", "Date: {0:dd/MM/yyyy}")})
        Me.lblDate.Dpi = 254.0!
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(1122, 508)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblDate.ParentStyleUsing.UseFont = False
        Me.lblDate.Size = New System.Drawing.Size(466, 64)
        Me.lblDate.Text = "lblDate"
        Me.lblDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrTableRow7
        '
        Me.xrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.PractitionerProviderNumberValue})
        Me.xrTableRow7.Dpi = 254.0!
        Me.xrTableRow7.Name = "xrTableRow7"
        Me.xrTableRow7.Size = New System.Drawing.Size(1566, 55)
        '
        'xrLabel8
        '
        Me.xrLabel8.Dpi = 254.0!
        Me.xrLabel8.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.xrLabel8.Location = New System.Drawing.Point(952, 148)
        Me.xrLabel8.Name = "xrLabel8"
        Me.xrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrLabel8.ParentStyleUsing.UseFont = False
        Me.xrLabel8.Size = New System.Drawing.Size(212, 64)
        Me.xrLabel8.Text = "Invoice No:"
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell21.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemNettPrice", "{0:c2}")})
        Me.XrTableCell21.Dpi = 254.0!
        Me.XrTableCell21.Location = New System.Drawing.Point(804, 0)
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell21.ParentStyleUsing.UseBorders = False
        Me.XrTableCell21.Size = New System.Drawing.Size(276, 58)
        Me.XrTableCell21.Text = "XrTableCell21"
        '
        'XrTableCell17
        '
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemTotal", "{0:$0.00}")})
        Me.XrTableCell17.Dpi = 254.0!
        Me.XrTableCell17.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.XrTableCell17.Location = New System.Drawing.Point(1418, 0)
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell17.ParentStyleUsing.UseFont = False
        Me.XrTableCell17.Size = New System.Drawing.Size(170, 79)
        XrSummary1.FormatString = "{0:$0.00}"
        XrSummary1.IgnoreNullValues = True
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell17.Summary = XrSummary1
        Me.XrTableCell17.Text = "InvoiceTotalAmount"
        '
        'PracticeNameValue
        '
        Me.PracticeNameValue.Dpi = 254.0!
        Me.PracticeNameValue.Location = New System.Drawing.Point(762, 0)
        Me.PracticeNameValue.Name = "PracticeNameValue"
        Me.PracticeNameValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PracticeNameValue.Size = New System.Drawing.Size(826, 55)
        Me.PracticeNameValue.Text = "PracticeNameValue"
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Dpi = 254.0!
        Me.XrTableCell16.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell16.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell16.ParentStyleUsing.UseFont = False
        Me.XrTableCell16.Size = New System.Drawing.Size(1418, 79)
        Me.XrTableCell16.Text = "Invoice Total"
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrControlStyle2
        '
        Me.XrControlStyle2.BackColor = System.Drawing.Color.DarkGreen
        Me.XrControlStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrControlStyle2.ForeColor = System.Drawing.Color.White
        Me.XrControlStyle2.Name = "XrControlStyle2"
        '
        'xrLabel21
        '
        Me.xrLabel21.Dpi = 254.0!
        Me.xrLabel21.Font = New System.Drawing.Font("Verdana", 22.0!)
        Me.xrLabel21.Location = New System.Drawing.Point(952, 21)
        Me.xrLabel21.Name = "xrLabel21"
        Me.xrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrLabel21.ParentStyleUsing.UseFont = False
        Me.xrLabel21.Size = New System.Drawing.Size(614, 106)
        Me.xrLabel21.Text = "TAX INVOICE"
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ItemDescriptionValue, Me.ItemQty, Me.ItemNettPrice, Me.ItemGSTAmount, Me.ItemTotalAmount})
        Me.XrTableRow4.Dpi = 254.0!
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Size = New System.Drawing.Size(1588, 105)
        '
        'XrTable5
        '
        Me.XrTable5.Borders = DevExpress.XtraPrinting.BorderSide.Top
        Me.XrTable5.Dpi = 254.0!
        Me.XrTable5.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.XrTable5.Location = New System.Drawing.Point(0, 0)
        Me.XrTable5.Name = "XrTable5"
        Me.XrTable5.ParentStyleUsing.UseBorders = False
        Me.XrTable5.ParentStyleUsing.UseFont = False
        Me.XrTable5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow17})
        Me.XrTable5.Size = New System.Drawing.Size(1588, 79)
        '
        'lblInvoiceNo
        '
        Me.lblInvoiceNo.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.InvoiceID", "Invoice No: {0}")})
        Me.lblInvoiceNo.Dpi = 254.0!
        Me.lblInvoiceNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvoiceNo.Location = New System.Drawing.Point(0, 508)
        Me.lblInvoiceNo.Name = "lblInvoiceNo"
        Me.lblInvoiceNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblInvoiceNo.ParentStyleUsing.UseFont = False
        Me.lblInvoiceNo.Size = New System.Drawing.Size(466, 63)
        Me.lblInvoiceNo.Text = "lblInvoiceNo"
        Me.lblInvoiceNo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'PractionerQuals1Value
        '
        Me.PractionerQuals1Value.Dpi = 254.0!
        Me.PractionerQuals1Value.Location = New System.Drawing.Point(0, 0)
        Me.PractionerQuals1Value.Name = "PractionerQuals1Value"
        Me.PractionerQuals1Value.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PractionerQuals1Value.Size = New System.Drawing.Size(1566, 57)
        Me.PractionerQuals1Value.Text = "PractionerQuals1Value"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Dpi = 254.0!
        Me.GroupFooter1.Height = 132
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'PractitionerDetailsTable
        '
        Me.PractitionerDetailsTable.Dpi = 254.0!
        Me.PractitionerDetailsTable.Location = New System.Drawing.Point(0, 318)
        Me.PractitionerDetailsTable.Name = "PractitionerDetailsTable"
        Me.PractitionerDetailsTable.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrTableRow13, Me.xrTableRow14, Me.XrTableRow15, Me.xrTableRow7})
        Me.PractitionerDetailsTable.Size = New System.Drawing.Size(1566, 225)
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable5})
        Me.ReportFooter.Dpi = 254.0!
        Me.ReportFooter.Height = 79
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrTableRow16
        '
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell5, Me.XrTableCell8})
        Me.XrTableRow16.Dpi = 254.0!
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Size = New System.Drawing.Size(1588, 64)
        Me.XrTableRow16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ClientAddressLine2Value
        '
        Me.ClientAddressLine2Value.Dpi = 254.0!
        Me.ClientAddressLine2Value.Location = New System.Drawing.Point(0, 0)
        Me.ClientAddressLine2Value.Name = "ClientAddressLine2Value"
        Me.ClientAddressLine2Value.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ClientAddressLine2Value.Size = New System.Drawing.Size(761, 55)
        Me.ClientAddressLine2Value.Text = "ClientAddressLine2Value"
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.DarkSlateGray
        Me.XrLabel1.Dpi = 254.0!
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.ForeColor = System.Drawing.Color.White
        Me.XrLabel1.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel1.ParentStyleUsing.UseBackColor = False
        Me.XrLabel1.ParentStyleUsing.UseFont = False
        Me.XrLabel1.ParentStyleUsing.UseForeColor = False
        Me.XrLabel1.Size = New System.Drawing.Size(847, 64)
        Me.XrLabel1.Text = "Your Practice Name Here"
        '
        'XrLabel12
        '
        Me.XrLabel12.Borders = CType((DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemTotal", "")})
        Me.XrLabel12.Dpi = 254.0!
        Me.XrLabel12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel12.Location = New System.Drawing.Point(1334, 64)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel12.ParentStyleUsing.UseBorders = False
        Me.XrLabel12.ParentStyleUsing.UseFont = False
        Me.XrLabel12.Size = New System.Drawing.Size(254, 63)
        Me.XrLabel12.StyleName = "XrControlStyle4"
        XrSummary4.FormatString = "{0:c2}"
        XrSummary4.IgnoreNullValues = True
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel12.Summary = XrSummary4
        Me.XrLabel12.Text = "XrLabel12"
        '
        'XrRichText2
        '
        Me.XrRichText2.Dpi = 254.0!
        Me.XrRichText2.Location = New System.Drawing.Point(444, 106)
        Me.XrRichText2.Name = "XrRichText2"
        Me.XrRichText2.RtfText = CType(resources.GetObject("XrRichText2.RtfText"), DevExpress.XtraReports.UI.SerializableString)
        Me.XrRichText2.Size = New System.Drawing.Size(403, 508)
        '
        'InvoiceIDValue
        '
        Me.InvoiceIDValue.Dpi = 254.0!
        Me.InvoiceIDValue.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.InvoiceIDValue.Location = New System.Drawing.Point(1185, 148)
        Me.InvoiceIDValue.Name = "InvoiceIDValue"
        Me.InvoiceIDValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.InvoiceIDValue.ParentStyleUsing.UseFont = False
        Me.InvoiceIDValue.Size = New System.Drawing.Size(254, 64)
        Me.InvoiceIDValue.Text = "xrLabel7"
        '
        'xrLabel18
        '
        Me.xrLabel18.Dpi = 254.0!
        Me.xrLabel18.Location = New System.Drawing.Point(952, 318)
        Me.xrLabel18.Name = "xrLabel18"
        Me.xrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrLabel18.Size = New System.Drawing.Size(127, 64)
        Me.xrLabel18.Text = "Date:"
        '
        'xrTableRow10
        '
        Me.xrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ClientFullName, Me.PracticeNameValue})
        Me.xrTableRow10.Dpi = 254.0!
        Me.xrTableRow10.Name = "xrTableRow10"
        Me.xrTableRow10.Size = New System.Drawing.Size(1588, 55)
        '
        'PractionerQuals2Value
        '
        Me.PractionerQuals2Value.Dpi = 254.0!
        Me.PractionerQuals2Value.Location = New System.Drawing.Point(0, 0)
        Me.PractionerQuals2Value.Name = "PractionerQuals2Value"
        Me.PractionerQuals2Value.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PractionerQuals2Value.Size = New System.Drawing.Size(1566, 56)
        Me.PractionerQuals2Value.Text = "PractionerQuals2Value"
        '
        'ABNValue
        '
        Me.ABNValue.Dpi = 254.0!
        Me.ABNValue.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.ABNValue.Location = New System.Drawing.Point(1185, 233)
        Me.ABNValue.Name = "ABNValue"
        Me.ABNValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ABNValue.ParentStyleUsing.UseFont = False
        Me.ABNValue.Size = New System.Drawing.Size(403, 63)
        Me.ABNValue.Text = "ABNValue"
        '
        'PractitionerProviderNumberValue
        '
        Me.PractitionerProviderNumberValue.Dpi = 254.0!
        Me.PractitionerProviderNumberValue.Location = New System.Drawing.Point(0, 0)
        Me.PractitionerProviderNumberValue.Name = "PractitionerProviderNumberValue"
        Me.PractitionerProviderNumberValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PractitionerProviderNumberValue.Size = New System.Drawing.Size(1566, 55)
        Me.PractitionerProviderNumberValue.Text = "Provider Numbers:"
        '
        'XrLabel14
        '
        Me.XrLabel14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel14.Dpi = 254.0!
        Me.XrLabel14.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel14.Location = New System.Drawing.Point(1080, 64)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel14.ParentStyleUsing.UseBorders = False
        Me.XrLabel14.ParentStyleUsing.UseFont = False
        Me.XrLabel14.Size = New System.Drawing.Size(254, 63)
        Me.XrLabel14.StyleName = "XrControlStyle4"
        Me.XrLabel14.Text = "Invoice Total"
        '
        'ToFromTable
        '
        Me.ToFromTable.Dpi = 254.0!
        Me.ToFromTable.Location = New System.Drawing.Point(0, 0)
        Me.ToFromTable.Name = "ToFromTable"
        Me.ToFromTable.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrTableRow8, Me.xrTableRow10, Me.xrTableRow9, Me.xrTableRow12, Me.xrTableRow11})
        Me.ToFromTable.Size = New System.Drawing.Size(1588, 275)
        '
        'XrTableCell2
        '
        Me.XrTableCell2.BackColor = System.Drawing.Color.DarkGray
        Me.XrTableCell2.Dpi = 254.0!
        Me.XrTableCell2.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell2.Location = New System.Drawing.Point(974, 0)
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell2.ParentStyleUsing.UseBackColor = False
        Me.XrTableCell2.ParentStyleUsing.UseFont = False
        Me.XrTableCell2.Size = New System.Drawing.Size(106, 64)
        Me.XrTableCell2.Text = "QTY"
        '
        'XrLabel5
        '
        Me.XrLabel5.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrLabel5.Dpi = 254.0!
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.Location = New System.Drawing.Point(0, 402)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel5.ParentStyleUsing.UseBorders = False
        Me.XrLabel5.ParentStyleUsing.UseFont = False
        Me.XrLabel5.Size = New System.Drawing.Size(1588, 85)
        Me.XrLabel5.Text = "TAX INVOICE"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ShowAPDLogo
        '
        Me.ShowAPDLogo.Dpi = 254.0!
        Me.ShowAPDLogo.Image = CType(resources.GetObject("ShowAPDLogo.Image"), System.Drawing.Image)
        Me.ShowAPDLogo.Location = New System.Drawing.Point(1270, 21)
        Me.ShowAPDLogo.Name = "ShowAPDLogo"
        Me.ShowAPDLogo.Size = New System.Drawing.Size(307, 143)
        Me.ShowAPDLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.AutoSize
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell24, Me.XrTableCell25, Me.XrTableCell26, Me.XrTableCell27})
        Me.XrTableRow5.Dpi = 254.0!
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.ParentStyleUsing.UseBorders = False
        Me.XrTableRow5.Size = New System.Drawing.Size(1588, 64)
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable3})
        Me.GroupHeader1.Dpi = 254.0!
        Me.GroupHeader1.Height = 63
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'lblClientFullName
        '
        Me.lblClientFullName.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ClientFirstLastName", "")})
        Me.lblClientFullName.Dpi = 254.0!
        Me.lblClientFullName.Location = New System.Drawing.Point(127, 0)
        Me.lblClientFullName.Name = "lblClientFullName"
        Me.lblClientFullName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblClientFullName.ParentStyleUsing.UseBorders = False
        Me.lblClientFullName.Size = New System.Drawing.Size(783, 64)
        Me.lblClientFullName.StyleName = "XrControlStyle3"
        Me.lblClientFullName.Text = "lblClientFullName"
        '
        'XrPanel3
        '
        Me.XrPanel3.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrPanel3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel6, Me.lblAddressLine2, Me.lblAddressLine1, Me.lblClientFullName})
        Me.XrPanel3.Dpi = 254.0!
        Me.XrPanel3.Location = New System.Drawing.Point(0, 593)
        Me.XrPanel3.Name = "XrPanel3"
        Me.XrPanel3.ParentStyleUsing.UseBorders = False
        Me.XrPanel3.Size = New System.Drawing.Size(910, 191)
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.XrTableCell10, Me.XrTableCell13})
        Me.XrTableRow6.Dpi = 254.0!
        Me.XrTableRow6.EvenStyleName = "XrControlStyle1"
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Size = New System.Drawing.Size(1545, 63)
        '
        'XrLabel7
        '
        Me.XrLabel7.Dpi = 254.0!
        Me.XrLabel7.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel7.ParentStyleUsing.UseBorders = False
        Me.XrLabel7.Size = New System.Drawing.Size(190, 64)
        Me.XrLabel7.StyleName = "XrControlStyle1"
        Me.XrLabel7.Text = "Provider:"
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Dpi = 254.0!
        Me.XrTableCell7.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell7.Size = New System.Drawing.Size(974, 63)
        Me.XrTableCell7.Text = "Description"
        '
        'xrTableRow12
        '
        Me.xrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ClientAddressLine2Value, Me.PracticeLocationAddress2})
        Me.xrTableRow12.Dpi = 254.0!
        Me.xrTableRow12.Name = "xrTableRow12"
        Me.xrTableRow12.Size = New System.Drawing.Size(1588, 55)
        '
        'ClientAddressLine1Value
        '
        Me.ClientAddressLine1Value.Dpi = 254.0!
        Me.ClientAddressLine1Value.Location = New System.Drawing.Point(0, 0)
        Me.ClientAddressLine1Value.Name = "ClientAddressLine1Value"
        Me.ClientAddressLine1Value.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ClientAddressLine1Value.Size = New System.Drawing.Size(761, 55)
        Me.ClientAddressLine1Value.Text = "ClientAddressLine1Value"
        '
        'XrLabel13
        '
        Me.XrLabel13.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel13.Dpi = 254.0!
        Me.XrLabel13.Location = New System.Drawing.Point(1080, 0)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel13.ParentStyleUsing.UseBorders = False
        Me.XrLabel13.Size = New System.Drawing.Size(254, 64)
        Me.XrLabel13.StyleName = "XrControlStyle3"
        Me.XrLabel13.Text = "GST Included"
        '
        'PractionerName1Value
        '
        Me.PractionerName1Value.Dpi = 254.0!
        Me.PractionerName1Value.Location = New System.Drawing.Point(0, 0)
        Me.PractionerName1Value.Name = "PractionerName1Value"
        Me.PractionerName1Value.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PractionerName1Value.Size = New System.Drawing.Size(1566, 57)
        Me.PractionerName1Value.Text = "[UserFirstName] [UserLastName]"
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemLongDescription", "")})
        Me.XrTableCell20.Dpi = 254.0!
        Me.XrTableCell20.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell20.ParentStyleUsing.UseBorders = False
        Me.XrTableCell20.Size = New System.Drawing.Size(804, 58)
        Me.XrTableCell20.Text = "XrTableCell20"
        '
        'xrTableCell4
        '
        Me.xrTableCell4.BackColor = System.Drawing.Color.DarkGray
        Me.xrTableCell4.Dpi = 254.0!
        Me.xrTableCell4.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.xrTableCell4.Location = New System.Drawing.Point(0, 0)
        Me.xrTableCell4.Name = "xrTableCell4"
        Me.xrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrTableCell4.ParentStyleUsing.UseBackColor = False
        Me.xrTableCell4.ParentStyleUsing.UseFont = False
        Me.xrTableCell4.Size = New System.Drawing.Size(761, 55)
        Me.xrTableCell4.Text = "TO:"
        '
        'LOGO_HERE
        '
        Me.LOGO_HERE.Dpi = 254.0!
        Me.LOGO_HERE.Location = New System.Drawing.Point(0, 0)
        Me.LOGO_HERE.Name = "LOGO_HERE"
        Me.LOGO_HERE.Size = New System.Drawing.Size(931, 423)
        Me.LOGO_HERE.Sizing = DevExpress.XtraPrinting.ImageSizeMode.CenterImage
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell23.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemTotal", "{0:c2}")})
        Me.XrTableCell23.Dpi = 254.0!
        Me.XrTableCell23.Location = New System.Drawing.Point(1335, 0)
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell23.ParentStyleUsing.UseBorders = False
        Me.XrTableCell23.Size = New System.Drawing.Size(254, 58)
        Me.XrTableCell23.Text = "XrTableCell23"
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Dpi = 254.0!
        Me.XrTableCell26.Location = New System.Drawing.Point(1080, 0)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell26.Size = New System.Drawing.Size(254, 64)
        Me.XrTableCell26.Text = "Qty"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable4, Me.xrLine1, Me.ToFromTable})
        Me.GroupHeader2.Dpi = 254.0!
        Me.GroupHeader2.Height = 403
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'xrTableRow8
        '
        Me.xrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrTableCell4, Me.xrTableCell6})
        Me.xrTableRow8.Dpi = 254.0!
        Me.xrTableRow8.Name = "xrTableRow8"
        Me.xrTableRow8.Size = New System.Drawing.Size(1588, 55)
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16, Me.XrTableCell17})
        Me.XrTableRow17.Dpi = 254.0!
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Size = New System.Drawing.Size(1588, 79)
        '
        'lblABN
        '
        Me.lblABN.Dpi = 254.0!
        Me.lblABN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblABN.Location = New System.Drawing.Point(1122, 318)
        Me.lblABN.Name = "lblABN"
        Me.lblABN.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblABN.ParentStyleUsing.UseFont = False
        Me.lblABN.Size = New System.Drawing.Size(466, 64)
        Me.lblABN.Text = "ABN: Your ABN"
        Me.lblABN.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrLine1
        '
        Me.xrLine1.Dpi = 254.0!
        Me.xrLine1.LineWidth = 3
        Me.xrLine1.Location = New System.Drawing.Point(0, 296)
        Me.xrLine1.Name = "xrLine1"
        Me.xrLine1.Size = New System.Drawing.Size(1588, 21)
        '
        'lblAddressLine2
        '
        Me.lblAddressLine2.Dpi = 254.0!
        Me.lblAddressLine2.Location = New System.Drawing.Point(127, 127)
        Me.lblAddressLine2.Name = "lblAddressLine2"
        Me.lblAddressLine2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblAddressLine2.ParentStyleUsing.UseBorders = False
        Me.lblAddressLine2.Size = New System.Drawing.Size(783, 64)
        Me.lblAddressLine2.StyleName = "XrControlStyle3"
        Me.lblAddressLine2.Text = "AddressLine2"
        '
        'XrLabel3
        '
        Me.XrLabel3.Dpi = 254.0!
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.Location = New System.Drawing.Point(0, 212)
        Me.XrLabel3.Multiline = True
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel3.ParentStyleUsing.UseFont = False
        Me.XrLabel3.Size = New System.Drawing.Size(847, 84)
        Me.XrLabel3.Text = "Location Details - (to be autopopulated in the next version)"
        '
        'XrTableCell3
        '
        Me.XrTableCell3.BackColor = System.Drawing.Color.DarkGray
        Me.XrTableCell3.Dpi = 254.0!
        Me.XrTableCell3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell3.Location = New System.Drawing.Point(1080, 0)
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell3.ParentStyleUsing.UseBackColor = False
        Me.XrTableCell3.ParentStyleUsing.UseFont = False
        Me.XrTableCell3.Size = New System.Drawing.Size(166, 64)
        XrSummary6.FormatString = "{0:$0.00}"
        Me.XrTableCell3.Summary = XrSummary6
        Me.XrTableCell3.Text = "Price"
        '
        'xrTableRow14
        '
        Me.xrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.PractionerQuals1Value})
        Me.xrTableRow14.Dpi = 254.0!
        Me.xrTableRow14.Name = "xrTableRow14"
        Me.xrTableRow14.Size = New System.Drawing.Size(1566, 57)
        '
        'XrTableRow15
        '
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.PractionerQuals2Value})
        Me.XrTableRow15.Dpi = 254.0!
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Size = New System.Drawing.Size(1566, 56)
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.BackColor = System.Drawing.Color.DarkSalmon
        Me.XrControlStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrControlStyle1.ForeColor = System.Drawing.Color.White
        Me.XrControlStyle1.Name = "XrControlStyle1"
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Dpi = 254.0!
        Me.XrTableCell13.Location = New System.Drawing.Point(1143, 0)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell13.Size = New System.Drawing.Size(402, 63)
        Me.XrTableCell13.Text = "Total"
        '
        'InvoiceDate
        '
        Me.InvoiceDate.Dpi = 254.0!
        Me.InvoiceDate.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.InvoiceDate.Location = New System.Drawing.Point(1185, 318)
        Me.InvoiceDate.Name = "InvoiceDate"
        Me.InvoiceDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.InvoiceDate.ParentStyleUsing.UseFont = False
        Me.InvoiceDate.Size = New System.Drawing.Size(254, 64)
        Me.InvoiceDate.Text = "xrLabel5"
        '
        'XrLabel10
        '
        Me.XrLabel10.Dpi = 254.0!
        Me.XrLabel10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrLabel10.Location = New System.Drawing.Point(0, 143)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel10.ParentStyleUsing.UseFont = False
        Me.XrLabel10.Size = New System.Drawing.Size(1249, 63)
        Me.XrLabel10.Text = "Payment received with thanks................................................."
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.CanShrink = True
        Me.XrLabel4.Dpi = 254.0!
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.Location = New System.Drawing.Point(0, 318)
        Me.XrLabel4.Multiline = True
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel4.ParentStyleUsing.UseFont = False
        Me.XrLabel4.Size = New System.Drawing.Size(847, 85)
        Me.XrLabel4.Text = "Location Details - (to be autopopulated in the next version)"
        '
        'PracticeLocationAddress2
        '
        Me.PracticeLocationAddress2.Dpi = 254.0!
        Me.PracticeLocationAddress2.Location = New System.Drawing.Point(761, 0)
        Me.PracticeLocationAddress2.Name = "PracticeLocationAddress2"
        Me.PracticeLocationAddress2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.PracticeLocationAddress2.Size = New System.Drawing.Size(827, 55)
        Me.PracticeLocationAddress2.Text = "LocationAddressLine2"
        '
        'ItemDescriptionValue
        '
        Me.ItemDescriptionValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemDescription", "")})
        Me.ItemDescriptionValue.Dpi = 254.0!
        Me.ItemDescriptionValue.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.ItemDescriptionValue.Location = New System.Drawing.Point(0, 0)
        Me.ItemDescriptionValue.Name = "ItemDescriptionValue"
        Me.ItemDescriptionValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ItemDescriptionValue.ParentStyleUsing.UseFont = False
        Me.ItemDescriptionValue.Size = New System.Drawing.Size(974, 105)
        Me.ItemDescriptionValue.Text = "ItemDescriptionValue"
        '
        'ClientSuburbPostcode
        '
        Me.ClientSuburbPostcode.Dpi = 254.0!
        Me.ClientSuburbPostcode.Location = New System.Drawing.Point(0, 0)
        Me.ClientSuburbPostcode.Name = "ClientSuburbPostcode"
        Me.ClientSuburbPostcode.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ClientSuburbPostcode.Size = New System.Drawing.Size(761, 55)
        Me.ClientSuburbPostcode.Text = "[Suburb] [Postcode]"
        '
        'lblProvider
        '
        Me.lblProvider.Dpi = 254.0!
        Me.lblProvider.Location = New System.Drawing.Point(190, 0)
        Me.lblProvider.Name = "lblProvider"
        Me.lblProvider.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblProvider.ParentStyleUsing.UseBorders = False
        Me.lblProvider.Size = New System.Drawing.Size(424, 64)
        Me.lblProvider.StyleName = "XrControlStyle3"
        Me.lblProvider.Text = "ProviderName"
        '
        'XrTable2
        '
        Me.XrTable2.Dpi = 254.0!
        Me.XrTable2.Location = New System.Drawing.Point(0, 64)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow5})
        Me.XrTable2.Size = New System.Drawing.Size(1588, 64)
        Me.XrTable2.StyleName = "XrControlStyle2"
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Dpi = 254.0!
        Me.XrTableCell10.Location = New System.Drawing.Point(974, 0)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell10.Size = New System.Drawing.Size(169, 63)
        Me.XrTableCell10.Text = "Qty"
        '
        'xrTableCell6
        '
        Me.xrTableCell6.BackColor = System.Drawing.Color.DarkGray
        Me.xrTableCell6.Dpi = 254.0!
        Me.xrTableCell6.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.xrTableCell6.Location = New System.Drawing.Point(761, 0)
        Me.xrTableCell6.Name = "xrTableCell6"
        Me.xrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrTableCell6.ParentStyleUsing.UseBackColor = False
        Me.xrTableCell6.ParentStyleUsing.UseFont = False
        Me.xrTableCell6.Size = New System.Drawing.Size(827, 55)
        Me.xrTableCell6.Text = "FROM:"
        '
        'ItemTotalAmount
        '
        Me.ItemTotalAmount.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemTotal", "{0:$0.00}")})
        Me.ItemTotalAmount.Dpi = 254.0!
        Me.ItemTotalAmount.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.ItemTotalAmount.Location = New System.Drawing.Point(1418, 0)
        Me.ItemTotalAmount.Name = "ItemTotalAmount"
        Me.ItemTotalAmount.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ItemTotalAmount.ParentStyleUsing.UseFont = False
        Me.ItemTotalAmount.Size = New System.Drawing.Size(170, 105)
        XrSummary3.FormatString = "{0:$0.00}"
        Me.ItemTotalAmount.Summary = XrSummary3
        Me.ItemTotalAmount.Text = "ItemTotalAmount"
        '
        'ItemGSTAmount
        '
        Me.ItemGSTAmount.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemGSTAmount", "{0:$0.00}")})
        Me.ItemGSTAmount.Dpi = 254.0!
        Me.ItemGSTAmount.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.ItemGSTAmount.Location = New System.Drawing.Point(1246, 0)
        Me.ItemGSTAmount.Name = "ItemGSTAmount"
        Me.ItemGSTAmount.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.ItemGSTAmount.ParentStyleUsing.UseFont = False
        Me.ItemGSTAmount.Size = New System.Drawing.Size(172, 105)
        XrSummary5.FormatString = "{0:$0.00}"
        Me.ItemGSTAmount.Summary = XrSummary5
        Me.ItemGSTAmount.Text = "ItemGSTAmount"
        '
        'XrLabel11
        '
        Me.XrLabel11.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "InvoicesItems.ItemGSTAmountTotal", "")})
        Me.XrLabel11.Dpi = 254.0!
        Me.XrLabel11.Location = New System.Drawing.Point(1334, 0)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel11.ParentStyleUsing.UseBorders = False
        Me.XrLabel11.Size = New System.Drawing.Size(254, 64)
        Me.XrLabel11.StyleName = "XrControlStyle3"
        XrSummary2.FormatString = "{0:c2}"
        XrSummary2.IgnoreNullValues = True
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.XrLabel11.Summary = XrSummary2
        Me.XrLabel11.Text = "XrLabel11"
        '
        'XrControlStyle3
        '
        Me.XrControlStyle3.BackColor = System.Drawing.Color.LightGray
        Me.XrControlStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrControlStyle3.Name = "XrControlStyle3"
        '
        'lblAddressLine1
        '
        Me.lblAddressLine1.Dpi = 254.0!
        Me.lblAddressLine1.Location = New System.Drawing.Point(127, 64)
        Me.lblAddressLine1.Multiline = True
        Me.lblAddressLine1.Name = "lblAddressLine1"
        Me.lblAddressLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.lblAddressLine1.ParentStyleUsing.UseBorders = False
        Me.lblAddressLine1.Size = New System.Drawing.Size(783, 64)
        Me.lblAddressLine1.StyleName = "XrControlStyle3"
        Me.lblAddressLine1.Text = "AddressLine1"
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Dpi = 254.0!
        Me.XrTableCell24.Location = New System.Drawing.Point(0, 0)
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrTableCell24.Size = New System.Drawing.Size(804, 64)
        Me.XrTableCell24.Text = "Description"
        '
        'xrTableRow9
        '
        Me.xrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ClientAddressLine1Value, Me.PracticeLocationAddress1})
        Me.xrTableRow9.Dpi = 254.0!
        Me.xrTableRow9.Name = "xrTableRow9"
        Me.xrTableRow9.Size = New System.Drawing.Size(1588, 55)
        '
        'XrTableCell5
        '
        Me.XrTableCell5.BackColor = System.Drawing.Color.DarkGray
        Me.XrTableCell5.Dpi = 254.0!
        Me.XrTableCell5.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrTableCell5.Location = New System.Drawing.Point(1246, 0)
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrTableCell5.ParentStyleUsing.UseBackColor = False
        Me.XrTableCell5.ParentStyleUsing.UseFont = False
        Me.XrTableCell5.Size = New System.Drawing.Size(172, 64)
        XrSummary7.FormatString = "{0:$0.00}"
        Me.XrTableCell5.Summary = XrSummary7
        Me.XrTableCell5.Text = "GST" & Global.Microsoft.VisualBasic.ChrW(9)
        '
        'XrTable1
        '
        Me.XrTable1.Dpi = 254.0!
        Me.XrTable1.Location = New System.Drawing.Point(0, 0)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.XrTable1.Size = New System.Drawing.Size(1589, 58)
        '
        'InvTemp
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageFooter, Me.ReportHeader, Me.GroupHeader2, Me.ReportFooter})
        Me.DataMember = "InvoicesItems"
        Me.Dpi = 254.0!
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margins = New System.Drawing.Printing.Margins(251, 254, 254, 254)
        Me.PageHeight = 2969
        Me.PageWidth = 2101
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1, Me.XrControlStyle2, Me.XrControlStyle3, Me.XrControlStyle4})
        Me.Watermark.Font = New System.Drawing.Font("Verdana", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Watermark.ForeColor = System.Drawing.Color.LightGray
        Me.Watermark.Text = "Invoice"
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrRichText3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InvoiceItemsTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrRichText1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PractitionerDetailsTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrRichText2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ToFromTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
