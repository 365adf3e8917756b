<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsultationOutput
  Inherits DevExpress.XtraReports.UI.XtraReport

  'Required by the Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Component Designer
  'It can be modified using the Component Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Component Designer
  'It can be modified using the Component Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.Detail = New DevExpress.XtraReports.UI.DetailBand
    Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
    Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
    Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo
    Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo
    Me.lblClientName = New DevExpress.XtraReports.UI.XRLabel
    Me.lblClientHistory = New DevExpress.XtraReports.UI.XRLabel
    Me.styleHeader = New DevExpress.XtraReports.UI.XRControlStyle
    Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand
    Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
    Me.lblPracticeName = New DevExpress.XtraReports.UI.XRLabel
    Me.styleFieldName = New DevExpress.XtraReports.UI.XRControlStyle
    Me.styleContent = New DevExpress.XtraReports.UI.XRControlStyle
    Me.tblDetails = New DevExpress.XtraReports.UI.XRTable
    Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
    Me.tblCellField = New DevExpress.XtraReports.UI.XRTableCell
    Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
    Me.tblCellContent = New DevExpress.XtraReports.UI.XRTableCell
    Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
    Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
    Me.styleApptDate = New DevExpress.XtraReports.UI.XRControlStyle
    CType(Me.tblDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tblDetails})
    Me.Detail.HeightF = 80.0!
    Me.Detail.Name = "Detail"
    Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'TopMargin
    '
    Me.TopMargin.HeightF = 52.0!
    Me.TopMargin.Name = "TopMargin"
    Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'BottomMargin
    '
    Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo2, Me.XrPageInfo1})
    Me.BottomMargin.HeightF = 52.0!
    Me.BottomMargin.Name = "BottomMargin"
    Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'XrPageInfo2
    '
    Me.XrPageInfo2.Format = "{0:d MMMM yyyy h:mm tt}"
    Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
    Me.XrPageInfo2.Name = "XrPageInfo2"
    Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
    Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(190.625!, 23.0!)
    '
    'XrPageInfo1
    '
    Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(631.25!, 0.0!)
    Me.XrPageInfo1.Name = "XrPageInfo1"
    Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(76.75!, 23.0!)
    '
    'lblClientName
    '
    Me.lblClientName.LocationFloat = New DevExpress.Utils.PointFloat(265.625!, 0.5000114!)
    Me.lblClientName.Name = "lblClientName"
    Me.lblClientName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.lblClientName.SizeF = New System.Drawing.SizeF(284.375!, 35.5!)
    Me.lblClientName.StylePriority.UseTextAlignment = False
    Me.lblClientName.Text = "Client: John Doe"
    Me.lblClientName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'lblClientHistory
    '
    Me.lblClientHistory.LocationFloat = New DevExpress.Utils.PointFloat(550.0!, 0.0!)
    Me.lblClientHistory.Name = "lblClientHistory"
    Me.lblClientHistory.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.lblClientHistory.SizeF = New System.Drawing.SizeF(158.0!, 35.5!)
    Me.lblClientHistory.StylePriority.UseTextAlignment = False
    Me.lblClientHistory.Text = "Consultations"
    Me.lblClientHistory.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
    '
    'styleHeader
    '
    Me.styleHeader.Font = New System.Drawing.Font("Trebuchet MS", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.styleHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.styleHeader.Name = "styleHeader"
    Me.styleHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'PageHeader
    '
    Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine1, Me.lblPracticeName, Me.lblClientName, Me.lblClientHistory})
    Me.PageHeader.HeightF = 41.54169!
    Me.PageHeader.Name = "PageHeader"
    Me.PageHeader.StyleName = "styleHeader"
    '
    'XrLine1
    '
    Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 36.0!)
    Me.XrLine1.Name = "XrLine1"
    Me.XrLine1.SizeF = New System.Drawing.SizeF(708.0!, 5.541676!)
    '
    'lblPracticeName
    '
    Me.lblPracticeName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
    Me.lblPracticeName.Name = "lblPracticeName"
    Me.lblPracticeName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.lblPracticeName.SizeF = New System.Drawing.SizeF(265.625!, 35.5!)
    Me.lblPracticeName.Text = "Privevel Psychology"
    '
    'styleFieldName
    '
    Me.styleFieldName.Font = New System.Drawing.Font("Trebuchet MS", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.styleFieldName.Name = "styleFieldName"
    '
    'styleContent
    '
    Me.styleContent.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.styleContent.Name = "styleContent"
    '
    'tblDetails
    '
    Me.tblDetails.EvenStyleName = "styleContent"
    Me.tblDetails.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
    Me.tblDetails.Name = "tblDetails"
    Me.tblDetails.OddStyleName = "styleFieldName"
    Me.tblDetails.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3, Me.XrTableRow1, Me.XrTableRow2})
    Me.tblDetails.SizeF = New System.Drawing.SizeF(708.0!, 75.5088!)
    '
    'XrTableRow1
    '
    Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblCellField})
    Me.XrTableRow1.Name = "XrTableRow1"
    Me.XrTableRow1.StyleName = "styleFieldName"
    Me.XrTableRow1.Weight = 1.084615450533355
    '
    'tblCellField
    '
    Me.tblCellField.CanGrow = False
    Me.tblCellField.Name = "tblCellField"
    Me.tblCellField.Text = "Field Name"
    Me.tblCellField.Weight = 3.0
    '
    'XrTableRow2
    '
    Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblCellContent})
    Me.XrTableRow2.Name = "XrTableRow2"
    Me.XrTableRow2.StyleName = "styleContent"
    Me.XrTableRow2.Weight = 0.915384549466645
    '
    'tblCellContent
    '
    Me.tblCellContent.Name = "tblCellContent"
    Me.tblCellContent.Text = "Content"
    Me.tblCellContent.Weight = 3.0
    '
    'XrTableRow3
    '
    Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1})
    Me.XrTableRow3.Name = "XrTableRow3"
    Me.XrTableRow3.StyleName = "styleApptDate"
    Me.XrTableRow3.Weight = 1.084615450533355
    '
    'XrTableCell1
    '
    Me.XrTableCell1.Name = "XrTableCell1"
    Me.XrTableCell1.Text = "Consultation: {Date}"
    Me.XrTableCell1.Weight = 3.0
    '
    'styleApptDate
    '
    Me.styleApptDate.Font = New System.Drawing.Font("Trebuchet MS", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.styleApptDate.Name = "styleApptDate"
    '
    'ConsultationOutput
    '
    Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageHeader})
    Me.Margins = New System.Drawing.Printing.Margins(75, 67, 52, 52)
    Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.styleHeader, Me.styleFieldName, Me.styleContent, Me.styleApptDate})
    Me.Version = "10.1"
    CType(Me.tblDetails, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
  Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
  Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
  Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
  Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
  Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
  Friend WithEvents lblClientName As DevExpress.XtraReports.UI.XRLabel
  Friend WithEvents lblClientHistory As DevExpress.XtraReports.UI.XRLabel
  Friend WithEvents styleHeader As DevExpress.XtraReports.UI.XRControlStyle
  Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
  Friend WithEvents lblPracticeName As DevExpress.XtraReports.UI.XRLabel
  Friend WithEvents styleFieldName As DevExpress.XtraReports.UI.XRControlStyle
  Friend WithEvents styleContent As DevExpress.XtraReports.UI.XRControlStyle
  Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
  Friend WithEvents tblDetails As DevExpress.XtraReports.UI.XRTable
  Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents tblCellField As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
  Friend WithEvents tblCellContent As DevExpress.XtraReports.UI.XRTableCell
  Friend WithEvents styleApptDate As DevExpress.XtraReports.UI.XRControlStyle
End Class
