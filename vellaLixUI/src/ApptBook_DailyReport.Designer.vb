<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApptBook_DailyReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApptBook_DailyReport))
        Me.lblNotes = New DevExpress.XtraReports.UI.XRLabel()
        Me.AppointmentsTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.AppointmentsTableAdapterCE()
        Me.PhoneTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.PhoneTableAdapter()
        Me.PhoneTypeTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.PhoneTypeTableAdapter()
        Me.ClientTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.ClientTableAdapter()
        Me.ItemsTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.ItemsTableAdapter()
        Me.AddressTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.AddressTableAdapter()
        Me.ReferralTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.ReferralTableAdapter()
        Me.AddressTypeTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.AddressTypeTableAdapter()
        Me.ReferrersTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.ReferrersTableAdapter()
        Me.PostcodeTableAdapter2 = New vellaLix.UI.AppointmentDayListTableAdaptersCE.PostcodeTableAdapter()
        Me.AddressTypeTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.AddressTypeTableAdapter()
        Me.XrCheckBox1 = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.ReferrersTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.ReferrersTableAdapter()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel()
        Me.lblStart = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblEnd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblNotesData = New DevExpress.XtraReports.UI.XRLabel()
        Me.PhoneTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.PhoneTableAdapter()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.Detail3 = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlReferrerData = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.Detail2 = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.AppointmentDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PractitionerID = New DevExpress.XtraReports.Parameters.Parameter()
        Me.PageInfo = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.Title = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.PageFooterBand1 = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.PostcodeTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.PostcodeTableAdapter()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.AppointmentsTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.AppointmentsTableAdapter()
        Me.PhoneTypeTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.PhoneTypeTableAdapter()
        Me.ClientTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.ClientTableAdapter()
        Me.ItemsTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.ItemsTableAdapter()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.AppointmentDayList1 = New AppointmentDayList()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.lblHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.DetailReportReferral = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.AddressTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.AddressTableAdapter()
        Me.ReferralTableAdapter1 = New vellaLix.UI.AppointmentDayListTableAdapters.ReferralTableAdapter()
        Me.DetailReportAddress = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.FieldCaption = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.Detail1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.DataField = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.DetailReportPhone = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.PractitionerName = New DevExpress.XtraReports.Parameters.Parameter()
        Me.AppointmentDayList2 = New AppointmentDayListCE()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentDayList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppointmentDayList2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'lblNotes
        '
        Me.lblNotes.CanShrink = True
        Me.lblNotes.Dpi = 254.0!
        Me.lblNotes.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblNotes.LocationFloat = New DevExpress.Utils.PointFloat(7.999916!, 0.0!)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.lblNotes.Scripts.OnAfterPrint = "lblNotes_AfterPrint"
        Me.lblNotes.Scripts.OnBeforePrint = "lblNotes_BeforePrint"
        Me.lblNotes.SizeF = New System.Drawing.SizeF(155.9374!, 58.41997!)
        Me.lblNotes.StyleName = "FieldCaption"
        Me.lblNotes.StylePriority.UseFont = False
        Me.lblNotes.StylePriority.UsePadding = False
        Me.lblNotes.StylePriority.UseTextAlignment = False
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'AddressTypeTableAdapter1
        '
        Me.AddressTypeTableAdapter1.ClearBeforeFill = True
        '
        'XrCheckBox1
        '
        Me.XrCheckBox1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckState", Nothing, "Appointments.AppointmentCancelled")})
        Me.XrCheckBox1.Dpi = 254.0!
        Me.XrCheckBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.XrCheckBox1.LocationFloat = New DevExpress.Utils.PointFloat(1531.854!, 0.0!)
        Me.XrCheckBox1.Name = "XrCheckBox1"
        Me.XrCheckBox1.SizeF = New System.Drawing.SizeF(57.70837!, 58.0!)
        Me.XrCheckBox1.StyleName = "DataField"
        Me.XrCheckBox1.StylePriority.UseFont = False
        '
        'ReferrersTableAdapter1
        '
        Me.ReferrersTableAdapter1.ClearBeforeFill = True
        '
        'XrLabel3
        '
        Me.XrLabel3.Dpi = 254.0!
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(551.5002!, 0.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(432.4997!, 63.89582!)
        Me.XrLabel3.StyleName = "FieldCaption"
        Me.XrLabel3.Text = "First Name"
        '
        'XrLabel12
        '
        Me.XrLabel12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Client.LastName")})
        Me.XrLabel12.Dpi = 254.0!
        Me.XrLabel12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(1002.5!, 0.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(487.0!, 58.0!)
        Me.XrLabel12.StyleName = "DataField"
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = "XrLabel12"
        '
        'XrPanel1
        '
        Me.XrPanel1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblStart, Me.XrCheckBox1, Me.lblEnd, Me.XrLabel12, Me.XrLabel11, Me.XrTable1})
        Me.XrPanel1.Dpi = 254.0!
        Me.XrPanel1.LocationFloat = New DevExpress.Utils.PointFloat(14.99997!, 0.0!)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Scripts.OnBeforePrint = "XrPanel1_BeforePrint"
        Me.XrPanel1.SizeF = New System.Drawing.SizeF(1785.854!, 139.2533!)
        Me.XrPanel1.StylePriority.UseBorders = False
        '
        'lblStart
        '
        Me.lblStart.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.AppointmentStartTime", "{0:h:mm tt}")})
        Me.lblStart.Dpi = 254.0!
        Me.lblStart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblStart.LocationFloat = New DevExpress.Utils.PointFloat(17.99995!, 0.0!)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.SizeF = New System.Drawing.SizeF(280.0!, 58.0!)
        Me.lblStart.StyleName = "DataField"
        Me.lblStart.StylePriority.UseFont = False
        Me.lblStart.Text = "lblStart"
        '
        'lblEnd
        '
        Me.lblEnd.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.AppointmentEndTime", "{0:h:mm tt}")})
        Me.lblEnd.Dpi = 254.0!
        Me.lblEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblEnd.LocationFloat = New DevExpress.Utils.PointFloat(298.0!, 0.0!)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.SizeF = New System.Drawing.SizeF(233.0!, 58.0!)
        Me.lblEnd.StyleName = "DataField"
        Me.lblEnd.StylePriority.UseFont = False
        Me.lblEnd.Text = "lblEnd"
        '
        'XrLabel11
        '
        Me.XrLabel11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Client.FirstName")})
        Me.XrLabel11.Dpi = 254.0!
        Me.XrLabel11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(536.5001!, 0.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(466.0!, 58.0!)
        Me.XrLabel11.StyleName = "DataField"
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "XrLabel11"
        '
        'XrTable1
        '
        Me.XrTable1.Dpi = 254.0!
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(25.99963!, 64.91989!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.Scripts.OnBeforePrint = "XrTable1_BeforePrint"
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1753.0!, 61.10419!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2, Me.XrTableCell4})
        Me.XrTableRow1.Dpi = 254.0!
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Scripts.OnBeforePrint = "XrTableRow1_BeforePrint"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblNotes})
        Me.XrTableCell2.Dpi = 254.0!
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 0.28055463501854632R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblNotesData})
        Me.XrTableCell4.Dpi = 254.0!
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Weight = 2.7194453649814539R
        '
        'lblNotesData
        '
        Me.lblNotesData.CanShrink = True
        Me.lblNotesData.Dpi = 254.0!
        Me.lblNotesData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblNotesData.Multiline = True
        Me.lblNotesData.Name = "lblNotesData"
        Me.lblNotesData.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.lblNotesData.Scripts.OnBeforePrint = "lblNotesData_BeforePrint"
        Me.lblNotesData.SizeF = New System.Drawing.SizeF(1584.063!, 58.42!)
        Me.lblNotesData.StyleName = "DataField"
        '
        'PhoneTableAdapter1
        '
        Me.PhoneTableAdapter1.ClearBeforeFill = True
        '
        'XrLabel9
        '
        Me.XrLabel9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Referral.Referral_Referrers.ReferrerProviderID")})
        Me.XrLabel9.Dpi = 254.0!
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(1105.25!, 0.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(289.0626!, 58.41997!)
        Me.XrLabel9.StyleName = "DataField"
        Me.XrLabel9.Text = "XrLabel9"
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.XrLabel4, Me.XrLabel2, Me.XrLabel6, Me.XrLabel3, Me.XrLine1})
        Me.PageHeader.Dpi = 254.0!
        Me.PageHeader.HeightF = 68.89581!
        Me.PageHeader.Name = "PageHeader"
        '
        'XrLabel1
        '
        Me.XrLabel1.Dpi = 254.0!
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(32.99992!, 0.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(280.0!, 63.89582!)
        Me.XrLabel1.StyleName = "FieldCaption"
        Me.XrLabel1.Text = "Start"
        '
        'XrLabel4
        '
        Me.XrLabel4.Dpi = 254.0!
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1017.5!, 0.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(453.4997!, 63.89582!)
        Me.XrLabel4.StyleName = "FieldCaption"
        Me.XrLabel4.Text = "Last Name"
        '
        'XrLabel2
        '
        Me.XrLabel2.Dpi = 254.0!
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(312.9999!, 0.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(196.0!, 63.89582!)
        Me.XrLabel2.StyleName = "FieldCaption"
        Me.XrLabel2.Text = "End"
        '
        'XrLabel6
        '
        Me.XrLabel6.Dpi = 254.0!
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(1477.0!, 0.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(296.0!, 63.89582!)
        Me.XrLabel6.StyleName = "FieldCaption"
        Me.XrLabel6.Text = "Cancelled"
        '
        'XrLine1
        '
        Me.XrLine1.Dpi = 254.0!
        Me.XrLine1.LineWidth = 3
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 63.89581!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(1800.854!, 5.0!)
        '
        'Detail3
        '
        Me.Detail3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel13, Me.XrLabel14, Me.XrLabel15, Me.XrLabel10, Me.XrLabel9, Me.xrlReferrerData, Me.XrLabel17})
        Me.Detail3.Dpi = 254.0!
        Me.Detail3.HeightF = 64.0!
        Me.Detail3.Name = "Detail3"
        '
        'XrLabel13
        '
        Me.XrLabel13.Dpi = 254.0!
        Me.XrLabel13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(53.35407!, 0.0!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(155.9374!, 58.41997!)
        Me.XrLabel13.StyleName = "FieldCaption"
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UsePadding = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "Referrer:"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel14
        '
        Me.XrLabel14.Dpi = 254.0!
        Me.XrLabel14.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(908.5411!, 8.074442E-05!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(196.7086!, 58.41996!)
        Me.XrLabel14.StyleName = "FieldCaption"
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.Text = "Provider ID:"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel15
        '
        Me.XrLabel15.Dpi = 254.0!
        Me.XrLabel15.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(1394.313!, 0.0!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(152.5414!, 58.41997!)
        Me.XrLabel15.StyleName = "FieldCaption"
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = "Date:"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel10
        '
        Me.XrLabel10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Referral.ReferralDate", "{0:d/MM/yyyy}")})
        Me.XrLabel10.Dpi = 254.0!
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(1546.854!, 0.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(254.0!, 58.42!)
        Me.XrLabel10.StyleName = "DataField"
        Me.XrLabel10.Text = "XrLabel10"
        '
        'xrlReferrerData
        '
        Me.xrlReferrerData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Referral.Referral_Referrers.ReferrerFirstName")})
        Me.xrlReferrerData.Dpi = 254.0!
        Me.xrlReferrerData.LocationFloat = New DevExpress.Utils.PointFloat(264.1292!, 8.074442E-05!)
        Me.xrlReferrerData.Name = "xrlReferrerData"
        Me.xrlReferrerData.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.xrlReferrerData.SizeF = New System.Drawing.SizeF(260.0163!, 58.42!)
        Me.xrlReferrerData.StyleName = "DataField"
        Me.xrlReferrerData.Text = "xrlReferrerData"
        Me.xrlReferrerData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel17
        '
        Me.XrLabel17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Referral.Referral_Referrers.ReferrerLastName")})
        Me.XrLabel17.Dpi = 254.0!
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(533.5001!, 8.074442E-05!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(349.2498!, 58.42001!)
        Me.XrLabel17.StyleName = "DataField"
        Me.XrLabel17.Text = "XrLabel17"
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1})
        Me.Detail.Dpi = 254.0!
        Me.Detail.HeightF = 139.2533!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 254.0!)
        Me.Detail.Scripts.OnBeforePrint = "Detail_BeforePrint"
        Me.Detail.SortFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("AppointmentStartTime", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Detail2
        '
        Me.Detail2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable2})
        Me.Detail2.Dpi = 254.0!
        Me.Detail2.HeightF = 63.5!
        Me.Detail2.Name = "Detail2"
        '
        'XrTable2
        '
        Me.XrTable2.Dpi = 254.0!
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(53.35406!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(1747.5!, 63.5!)
        Me.XrTable2.StyleName = "DataField"
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6, Me.XrTableCell1, Me.XrTableCell7, Me.XrTableCell9, Me.XrTableCell10})
        Me.XrTableRow2.Dpi = 254.0!
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Address.Address_AddressType.AddressType")})
        Me.XrTableCell6.Dpi = 254.0!
        Me.XrTableCell6.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StyleName = "FieldCaption"
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell6.Weight = 0.76193554531443685R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Address.AddressLine1")})
        Me.XrTableCell1.Dpi = 254.0!
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 2.1664731435500935R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Address.AddressLine2")})
        Me.XrTableCell7.Dpi = 254.0!
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 1.5322178837356726R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Address.Address_Postcode.Suburb")})
        Me.XrTableCell9.Dpi = 254.0!
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Text = "XrTableCell9"
        Me.XrTableCell9.Weight = 1.0715880256763894R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Address.Address_Postcode.Postcode")})
        Me.XrTableCell10.Dpi = 254.0!
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 0.78485828309547251R
        '
        'AppointmentDate
        '
        Me.AppointmentDate.Name = "AppointmentDate"
        Me.AppointmentDate.Value = ""
        '
        'XrLabel7
        '
        Me.XrLabel7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Phone.PhoneNo")})
        Me.XrLabel7.Dpi = 254.0!
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(264.1293!, 0.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(508.0!, 50.0!)
        Me.XrLabel7.StyleName = "DataField"
        Me.XrLabel7.Text = "XrLabel7"
        '
        'PractitionerID
        '
        Me.PractitionerID.Name = "PractitionerID"
        Me.PractitionerID.Value = ""
        '
        'PageInfo
        '
        Me.PageInfo.BackColor = System.Drawing.Color.White
        Me.PageInfo.BorderColor = System.Drawing.SystemColors.ControlText
        Me.PageInfo.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PageInfo.BorderWidth = 1.0!
        Me.PageInfo.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.PageInfo.ForeColor = System.Drawing.Color.Black
        Me.PageInfo.Name = "PageInfo"
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.White
        Me.Title.BorderColor = System.Drawing.SystemColors.ControlText
        Me.Title.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Title.BorderWidth = 1.0!
        Me.Title.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.ForeColor = System.Drawing.Color.Black
        Me.Title.Name = "Title"
        Me.Title.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageFooterBand1
        '
        Me.PageFooterBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrPageInfo2})
        Me.PageFooterBand1.Dpi = 254.0!
        Me.PageFooterBand1.HeightF = 58.0!
        Me.PageFooterBand1.Name = "PageFooterBand1"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Dpi = 254.0!
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(15.0!, 0.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(795.0!, 58.0!)
        Me.XrPageInfo1.StyleName = "PageInfo"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Dpi = 254.0!
        Me.XrPageInfo2.Format = "Page {0} of {1}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(841.0!, 0.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(937.0!, 58.0!)
        Me.XrPageInfo2.StyleName = "PageInfo"
        Me.XrPageInfo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'PostcodeTableAdapter1
        '
        Me.PostcodeTableAdapter1.ClearBeforeFill = True
        '
        'TopMargin
        '
        Me.TopMargin.Dpi = 254.0!
        Me.TopMargin.HeightF = 150.0!
        Me.TopMargin.Name = "TopMargin"
        '
        'AppointmentsTableAdapter1
        '
        Me.AppointmentsTableAdapter1.ClearBeforeFill = True
        '
        'PhoneTypeTableAdapter1
        '
        Me.PhoneTypeTableAdapter1.ClearBeforeFill = True
        '
        'ClientTableAdapter1
        '
        Me.ClientTableAdapter1.ClearBeforeFill = True
        '
        'ItemsTableAdapter1
        '
        Me.ItemsTableAdapter1.ClearBeforeFill = True
        '
        'XrLine4
        '
        Me.XrLine4.BorderColor = System.Drawing.Color.Transparent
        Me.XrLine4.Dpi = 254.0!
        Me.XrLine4.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.XrLine4.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.XrLine4.LineWidth = 5
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(1800.854!, 15.58333!)
        Me.XrLine4.StylePriority.UseBorderColor = False
        Me.XrLine4.StylePriority.UseForeColor = False
        '
        'BottomMarginBand1
        '
        Me.BottomMarginBand1.Dpi = 254.0!
        Me.BottomMarginBand1.HeightF = 150.0!
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        '
        'FormattingRule1
        '
        Me.FormattingRule1.DataSource = Me.AppointmentDayList1
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'AppointmentDayList1
        '
        Me.AppointmentDayList1.DataSetName = "AppointmentDayList"
        Me.AppointmentDayList1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblHeader})
        Me.ReportHeader.Dpi = 254.0!
        Me.ReportHeader.HeightF = 116.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblHeader
        '
        Me.lblHeader.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.lblHeader.Dpi = 254.0!
        Me.lblHeader.LocationFloat = New DevExpress.Utils.PointFloat(21.0!, 8.0!)
        Me.lblHeader.Multiline = True
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.SizeF = New System.Drawing.SizeF(1757.0!, 98.0!)
        Me.lblHeader.StyleName = "Title"
        Me.lblHeader.StylePriority.UseBorders = False
        Me.lblHeader.Text = "Daily Appointment List"
        '
        'DetailReportReferral
        '
        Me.DetailReportReferral.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail3})
        Me.DetailReportReferral.DataMember = "Appointments.Appointments_Referral"
        Me.DetailReportReferral.DataSource = Me.AppointmentDayList1
        Me.DetailReportReferral.Dpi = 254.0!
        Me.DetailReportReferral.Level = 0
        Me.DetailReportReferral.Name = "DetailReportReferral"
        Me.DetailReportReferral.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'AddressTableAdapter1
        '
        Me.AddressTableAdapter1.ClearBeforeFill = True
        '
        'ReferralTableAdapter1
        '
        Me.ReferralTableAdapter1.ClearBeforeFill = True
        '
        'DetailReportAddress
        '
        Me.DetailReportAddress.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail2})
        Me.DetailReportAddress.DataMember = "Appointments.Appointments_Address"
        Me.DetailReportAddress.DataSource = Me.AppointmentDayList1
        Me.DetailReportAddress.Dpi = 254.0!
        Me.DetailReportAddress.Level = 1
        Me.DetailReportAddress.Name = "DetailReportAddress"
        Me.DetailReportAddress.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'FieldCaption
        '
        Me.FieldCaption.BackColor = System.Drawing.Color.White
        Me.FieldCaption.BorderColor = System.Drawing.SystemColors.ControlText
        Me.FieldCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FieldCaption.BorderWidth = 1.0!
        Me.FieldCaption.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FieldCaption.ForeColor = System.Drawing.Color.Black
        Me.FieldCaption.Name = "FieldCaption"
        Me.FieldCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 254.0!)
        Me.FieldCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrLabel7})
        Me.Detail1.Dpi = 254.0!
        Me.Detail1.HeightF = 50.0!
        Me.Detail1.Name = "Detail1"
        Me.Detail1.Scripts.OnBeforePrint = "Detail1_BeforePrint"
        '
        'XrLabel5
        '
        Me.XrLabel5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Appointments.Appointments_Phone.Phone_PhoneType.PhoneType")})
        Me.XrLabel5.Dpi = 254.0!
        Me.XrLabel5.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(53.35406!, 0.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(210.7752!, 50.0!)
        Me.XrLabel5.StyleName = "FieldCaption"
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "XrLabel5"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'DataField
        '
        Me.DataField.BackColor = System.Drawing.Color.Transparent
        Me.DataField.BorderColor = System.Drawing.SystemColors.ControlText
        Me.DataField.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.DataField.BorderWidth = 1.0!
        Me.DataField.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataField.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DataField.Name = "DataField"
        Me.DataField.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 254.0!)
        Me.DataField.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine4})
        Me.GroupFooter1.Dpi = 254.0!
        Me.GroupFooter1.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.GroupFooter1.HeightF = 15.58333!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'DetailReportPhone
        '
        Me.DetailReportPhone.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail1})
        Me.DetailReportPhone.DataMember = "Appointments.Appointments_Phone"
        Me.DetailReportPhone.DataSource = Me.AppointmentDayList1
        Me.DetailReportPhone.Dpi = 254.0!
        Me.DetailReportPhone.Level = 2
        Me.DetailReportPhone.Name = "DetailReportPhone"
        Me.DetailReportPhone.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'PractitionerName
        '
        Me.PractitionerName.Name = "PractitionerName"
        Me.PractitionerName.Value = ""
        '
        'AppointmentDayList2
        '
        Me.AppointmentDayList2.DataSetName = "AppointmentDayListCE"
        Me.AppointmentDayList2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ApptBook_DailyReport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageFooterBand1, Me.ReportHeader, Me.TopMargin, Me.BottomMarginBand1, Me.DetailReportPhone, Me.DetailReportAddress, Me.PageHeader, Me.DetailReportReferral, Me.GroupFooter1})
        Me.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.DataMember = "Appointments"
        Me.DataSource = Me.AppointmentDayList1
        Me.Dpi = 254.0!
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Margins = New System.Drawing.Printing.Margins(150, 150, 150, 150)
        Me.PageHeight = 2969
        Me.PageWidth = 2101
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.PractitionerID, Me.AppointmentDate, Me.PractitionerName})
        Me.ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter
        Me.RequestParameters = False
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Scripts.OnBeforePrint = "ApptBook_DailyReport_BeforePrint"
        Me.ScriptsSource = resources.GetString("$this.ScriptsSource")
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.Title, Me.FieldCaption, Me.PageInfo, Me.DataField})
        Me.Version = "10.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentDayList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppointmentDayList2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents lblNotes As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AddressTypeTableAdapter1 As AppointmentDayListTableAdapters.AddressTypeTableAdapter
    Friend WithEvents XrCheckBox1 As DevExpress.XtraReports.UI.XRCheckBox
    Friend WithEvents ReferrersTableAdapter1 As AppointmentDayListTableAdapters.ReferrersTableAdapter
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents lblStart As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblEnd As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lblNotesData As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PhoneTableAdapter1 As AppointmentDayListTableAdapters.PhoneTableAdapter
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents Detail3 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlReferrerData As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents Detail2 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents AppointmentDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PractitionerID As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents PageInfo As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents Title As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents PageFooterBand1 As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents PostcodeTableAdapter1 As AppointmentDayListTableAdapters.PostcodeTableAdapter
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents AppointmentsTableAdapter1 As AppointmentDayListTableAdapters.AppointmentsTableAdapter
    Friend WithEvents PhoneTypeTableAdapter1 As AppointmentDayListTableAdapters.PhoneTypeTableAdapter
    Friend WithEvents ClientTableAdapter1 As AppointmentDayListTableAdapters.ClientTableAdapter
    Friend WithEvents ItemsTableAdapter1 As AppointmentDayListTableAdapters.ItemsTableAdapter
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents BottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents FormattingRule1 As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents lblHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DetailReportReferral As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents AddressTableAdapter1 As AppointmentDayListTableAdapters.AddressTableAdapter
    Friend WithEvents ReferralTableAdapter1 As AppointmentDayListTableAdapters.ReferralTableAdapter
    Friend WithEvents DetailReportAddress As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents FieldCaption As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents Detail1 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DataField As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents DetailReportPhone As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents AppointmentDayList1 As AppointmentDayList
    Friend WithEvents PractitionerName As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents AppointmentsTableAdapter2 As AppointmentDayListTableAdaptersCE.AppointmentsTableAdapterCE
    Friend WithEvents PhoneTableAdapter2 As AppointmentDayListTableAdaptersCE.PhoneTableAdapter
    Friend WithEvents PhoneTypeTableAdapter2 As AppointmentDayListTableAdaptersCE.PhoneTypeTableAdapter
    Friend WithEvents ClientTableAdapter2 As AppointmentDayListTableAdaptersCE.ClientTableAdapter
    Friend WithEvents ItemsTableAdapter2 As AppointmentDayListTableAdaptersCE.ItemsTableAdapter
    Friend WithEvents AddressTableAdapter2 As AppointmentDayListTableAdaptersCE.AddressTableAdapter
    Friend WithEvents ReferralTableAdapter2 As AppointmentDayListTableAdaptersCE.ReferralTableAdapter
    Friend WithEvents AddressTypeTableAdapter2 As AppointmentDayListTableAdaptersCE.AddressTypeTableAdapter
    Friend WithEvents ReferrersTableAdapter2 As AppointmentDayListTableAdaptersCE.ReferrersTableAdapter
    Friend WithEvents PostcodeTableAdapter2 As AppointmentDayListTableAdaptersCE.PostcodeTableAdapter
    Friend WithEvents AppointmentDayList2 As AppointmentDayListCE
End Class
