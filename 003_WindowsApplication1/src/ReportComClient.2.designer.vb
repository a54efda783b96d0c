Partial Class ReportComClient
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportComClient))
        Dim ShapeLine1 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim ShapeLine2 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpaglbl15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpaglbl13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpaglbl12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpaglbl14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.logoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPagePageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrShape3 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrShape2 = New DevExpress.XtraReports.UI.XRShape()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtReportRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportPageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportPageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrRptlbl3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrRptlbl13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ctxtTotal = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.ControlStyleEven = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleOdd = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleHeader = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleFooter = New DevExpress.XtraReports.UI.XRControlStyle()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.EvenStyleName = "ControlStyleEven"
        Me.XrTable1.Font = New DevExpress.Drawing.DXFont("Calibri", 10.2!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1106.474!, 25.0!)
        Me.XrTable1.StylePriority.UseBorderColor = False
        Me.XrTable1.StylePriority.UseBorderDashStyle = False
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseBorderWidth = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UsePadding = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14})
        Me.XrTableRow1.Font = New DevExpress.Drawing.DXFont("Calibri", 10.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.StylePriority.UseFont = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell1.EvenStyleName = "ControlStyleEven"
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.StylePriority.UsePadding = False
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.20943104031668119R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanGrow = False
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 0.64983709209510452R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.21609546132124083R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 3, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.34886889592160871R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.24102254208977203R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.24255378120939253R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.13758213677117337R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.Text = "XrTableCell8"
        Me.XrTableCell8.Weight = 0.1375819571657101R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.Text = "XrTableCell9"
        Me.XrTableCell9.Weight = 0.16000347024776291R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseFont = False
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 0.22930389388972041R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseFont = False
        Me.XrTableCell11.Text = "XrTableCell11"
        Me.XrTableCell11.Weight = 0.15235944986173405R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseFont = False
        Me.XrTableCell12.Text = "XrTableCell12"
        Me.XrTableCell12.Weight = 0.20944134096119066R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseFont = False
        Me.XrTableCell13.Text = "XrTableCell13"
        Me.XrTableCell13.Weight = 0.21193959472263907R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseFont = False
        Me.XrTableCell14.Text = "XrTableCell14"
        Me.XrTableCell14.Weight = 0.21833863826514835R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel13, Me.XrLabel14, Me.XrLabel11, Me.XrLabel12, Me.XrLabel17, Me.xrpaglbl15, Me.XrLabel15, Me.XrLabel16, Me.xrpaglbl13, Me.xrpaglbl12, Me.xrpaglbl14, Me.XrLabel9, Me.XrLabel10, Me.XrLabel7, Me.XrLabel8, Me.ntxtPageRepNo, Me.XrLabel3, Me.XrLabel2, Me.XrPageInfo2, Me.XrLabel1, Me.XrPageInfo1, Me.logoPageHeader, Me.ctxtPageHeader, Me.ctxtPageCompanyName, Me.ctxtPagePageNo, Me.ntxtPagePageno, Me.XrLabel4})
        Me.PageHeader.HeightF = 131.2101!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel13
        '
        Me.XrLabel13.BackColor = System.Drawing.Color.Empty
        Me.XrLabel13.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel13.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel13.ForeColor = System.Drawing.Color.Black
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(367.6664!, 92.70332!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(118.1668!, 29.34!)
        Me.XrLabel13.StyleName = "ControlStyleHeader"
        Me.XrLabel13.StylePriority.UseBorderColor = False
        Me.XrLabel13.StylePriority.UseBorders = False
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "Culture"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel14
        '
        Me.XrLabel14.BackColor = System.Drawing.Color.Empty
        Me.XrLabel14.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel14.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel14.ForeColor = System.Drawing.Color.Black
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(296.5968!, 92.70332!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(71.06961!, 29.34003!)
        Me.XrLabel14.StyleName = "ControlStyleHeader"
        Me.XrLabel14.StylePriority.UseBorderColor = False
        Me.XrLabel14.StylePriority.UseBorders = False
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "CCUCODE"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel11
        '
        Me.XrLabel11.BackColor = System.Drawing.Color.Empty
        Me.XrLabel11.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel11.ForeColor = System.Drawing.Color.Black
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(561.6708!, 92.70335!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(82.32898!, 29.34001!)
        Me.XrLabel11.StyleName = "ControlStyleHeader"
        Me.XrLabel11.StylePriority.UseBorderColor = False
        Me.XrLabel11.StylePriority.UseBorders = False
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "Party Code"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel12
        '
        Me.XrLabel12.BackColor = System.Drawing.Color.Empty
        Me.XrLabel12.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel12.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel12.ForeColor = System.Drawing.Color.Black
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(485.8332!, 92.70332!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(75.83762!, 29.34!)
        Me.XrLabel12.StyleName = "ControlStyleHeader"
        Me.XrLabel12.StylePriority.UseBorderColor = False
        Me.XrLabel12.StylePriority.UseBorders = False
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "PartySRNO"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel17
        '
        Me.XrLabel17.BackColor = System.Drawing.Color.Empty
        Me.XrLabel17.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel17.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel17.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel17.ForeColor = System.Drawing.Color.Black
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(643.9998!, 92.70332!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(45.0!, 29.34003!)
        Me.XrLabel17.StyleName = "ControlStyleHeader"
        Me.XrLabel17.StylePriority.UseBorderColor = False
        Me.XrLabel17.StylePriority.UseBorders = False
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.Text = "Status"
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrpaglbl15
        '
        Me.xrpaglbl15.BackColor = System.Drawing.Color.Empty
        Me.xrpaglbl15.BorderColor = System.Drawing.Color.Transparent
        Me.xrpaglbl15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrpaglbl15.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrpaglbl15.ForeColor = System.Drawing.Color.Black
        Me.xrpaglbl15.LocationFloat = New DevExpress.Utils.PointFloat(977.6405!, 92.70322!)
        Me.xrpaglbl15.Name = "xrpaglbl15"
        Me.xrpaglbl15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpaglbl15.SizeF = New System.Drawing.SizeF(142.8334!, 29.3401!)
        Me.xrpaglbl15.StyleName = "ControlStyleHeader"
        Me.xrpaglbl15.StylePriority.UseBorderColor = False
        Me.xrpaglbl15.StylePriority.UseBorders = False
        Me.xrpaglbl15.StylePriority.UseFont = False
        Me.xrpaglbl15.StylePriority.UseTextAlignment = False
        Me.xrpaglbl15.Text = "IsActive"
        Me.xrpaglbl15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel15
        '
        Me.XrLabel15.BackColor = System.Drawing.Color.Empty
        Me.XrLabel15.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel15.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel15.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel15.ForeColor = System.Drawing.Color.Black
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 92.70332!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(74.50001!, 29.34!)
        Me.XrLabel15.StyleName = "ControlStyleHeader"
        Me.XrLabel15.StylePriority.UseBorderColor = False
        Me.XrLabel15.StylePriority.UseBorders = False
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "COMPANYID"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel16
        '
        Me.XrLabel16.BackColor = System.Drawing.Color.Empty
        Me.XrLabel16.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel16.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel16.ForeColor = System.Drawing.Color.Black
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(88.49986!, 92.70332!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(208.097!, 29.34!)
        Me.XrLabel16.StyleName = "ControlStyleHeader"
        Me.XrLabel16.StylePriority.UseBorderColor = False
        Me.XrLabel16.StylePriority.UseBorders = False
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "Account No."
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrpaglbl13
        '
        Me.xrpaglbl13.BackColor = System.Drawing.Color.Empty
        Me.xrpaglbl13.BorderColor = System.Drawing.Color.Maroon
        Me.xrpaglbl13.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrpaglbl13.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrpaglbl13.ForeColor = System.Drawing.Color.Black
        Me.xrpaglbl13.LocationFloat = New DevExpress.Utils.PointFloat(978.9637!, 92.70332!)
        Me.xrpaglbl13.Name = "xrpaglbl13"
        Me.xrpaglbl13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpaglbl13.SizeF = New System.Drawing.SizeF(68.9967!, 29.34003!)
        Me.xrpaglbl13.StyleName = "ControlStyleHeader"
        Me.xrpaglbl13.StylePriority.UseBorderColor = False
        Me.xrpaglbl13.StylePriority.UseBorders = False
        Me.xrpaglbl13.StylePriority.UseFont = False
        Me.xrpaglbl13.StylePriority.UseTextAlignment = False
        Me.xrpaglbl13.Text = "Sort"
        Me.xrpaglbl13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrpaglbl12
        '
        Me.xrpaglbl12.BackColor = System.Drawing.Color.Empty
        Me.xrpaglbl12.BorderColor = System.Drawing.Color.Transparent
        Me.xrpaglbl12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrpaglbl12.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrpaglbl12.ForeColor = System.Drawing.Color.Black
        Me.xrpaglbl12.LocationFloat = New DevExpress.Utils.PointFloat(909.8076!, 92.70332!)
        Me.xrpaglbl12.Name = "xrpaglbl12"
        Me.xrpaglbl12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpaglbl12.SizeF = New System.Drawing.SizeF(68.50342!, 29.34!)
        Me.xrpaglbl12.StyleName = "ControlStyleHeader"
        Me.xrpaglbl12.StylePriority.UseBorderColor = False
        Me.xrpaglbl12.StylePriority.UseBorders = False
        Me.xrpaglbl12.StylePriority.UseFont = False
        Me.xrpaglbl12.StylePriority.UseTextAlignment = False
        Me.xrpaglbl12.Text = "Location"
        Me.xrpaglbl12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrpaglbl14
        '
        Me.xrpaglbl14.BackColor = System.Drawing.Color.Empty
        Me.xrpaglbl14.BorderColor = System.Drawing.Color.Maroon
        Me.xrpaglbl14.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrpaglbl14.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrpaglbl14.ForeColor = System.Drawing.Color.Black
        Me.xrpaglbl14.LocationFloat = New DevExpress.Utils.PointFloat(1047.962!, 92.70332!)
        Me.xrpaglbl14.Name = "xrpaglbl14"
        Me.xrpaglbl14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpaglbl14.SizeF = New System.Drawing.SizeF(72.51343!, 29.34!)
        Me.xrpaglbl14.StyleName = "ControlStyleHeader"
        Me.xrpaglbl14.StylePriority.UseBorderColor = False
        Me.xrpaglbl14.StylePriority.UseBorders = False
        Me.xrpaglbl14.StylePriority.UseFont = False
        Me.xrpaglbl14.StylePriority.UseTextAlignment = False
        Me.xrpaglbl14.Text = "Updated"
        Me.xrpaglbl14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel9
        '
        Me.XrLabel9.BackColor = System.Drawing.Color.Empty
        Me.XrLabel9.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel9.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel9.ForeColor = System.Drawing.Color.Black
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(733.9998!, 92.70332!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(52.33337!, 29.34!)
        Me.XrLabel9.StyleName = "ControlStyleHeader"
        Me.XrLabel9.StylePriority.UseBorderColor = False
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "GroupNo"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.Empty
        Me.XrLabel10.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel10.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel10.ForeColor = System.Drawing.Color.Black
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(688.9998!, 92.70332!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(45.0!, 29.34003!)
        Me.XrLabel10.StyleName = "ControlStyleHeader"
        Me.XrLabel10.StylePriority.UseBorderColor = False
        Me.XrLabel10.StylePriority.UseBorders = False
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "GNO"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.Empty
        Me.XrLabel7.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel7.ForeColor = System.Drawing.Color.Black
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(859.9742!, 92.70332!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(49.83325!, 29.34!)
        Me.XrLabel7.StyleName = "ControlStyleHeader"
        Me.XrLabel7.StylePriority.UseBorderColor = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Title"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.BackColor = System.Drawing.Color.Empty
        Me.XrLabel8.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel8.ForeColor = System.Drawing.Color.Black
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(786.3332!, 92.70332!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(73.64105!, 29.34!)
        Me.XrLabel8.StyleName = "ControlStyleHeader"
        Me.XrLabel8.StylePriority.UseBorderColor = False
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Company Name"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(836.3333!, 10.00001!)
        Me.ntxtPageRepNo.Name = "ntxtPageRepNo"
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = "ntxtPageRepNo"
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel3.CanGrow = False
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(786.3333!, 10.00001!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Report No"
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel2.CanGrow = False
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(265.9999!, 10.00001!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UsePadding = False
        Me.XrLabel2.Text = "Run Time"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo2.Format = "{0:hh:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(328.4999!, 10.00001!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        Me.XrPageInfo2.StylePriority.UsePadding = False
        '
        'XrLabel1
        '
        Me.XrLabel1.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel1.CanGrow = False
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(15.99998!, 10.00001!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UsePadding = False
        Me.XrLabel1.Text = "Run Date"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.XrPageInfo1.Format = "{0:MMM-dd-yyyy}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(78.49998!, 10.00001!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UsePadding = False
        '
        'logoPageHeader
        '
        Me.logoPageHeader.Image = CType(resources.GetObject("logoPageHeader.Image"), System.Drawing.Image)
        Me.logoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(924.0004!, 18.66669!)
        Me.logoPageHeader.Name = "logoPageHeader"
        Me.logoPageHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.AutoWidth = True
        Me.ctxtPageHeader.BackColor = System.Drawing.Color.Transparent
        Me.ctxtPageHeader.CanShrink = True
        Me.ctxtPageHeader.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtPageHeader.FormattingRules.Add(Me.FormattingRule1)
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(13.99994!, 56.66669!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.Scripts.OnBeforePrint = resources.GetString("ctxtPageHeader.Scripts.OnBeforePrint")
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(865.8333!, 18.0!)
        Me.ctxtPageHeader.StylePriority.UseBackColor = False
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = "ctxtPageHeader"
        '
        'FormattingRule1
        '
        Me.FormattingRule1.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[True]
        Me.FormattingRule1.Name = "FormattingRule1"
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.CanShrink = True
        Me.ctxtPageCompanyName.Font = New DevExpress.Drawing.DXFont("Calibri", 12.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(13.99994!, 31.66669!)
        Me.ctxtPageCompanyName.Name = "ctxtPageCompanyName"
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(865.8333!, 20.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = "ctxtPageCompanyName"
        '
        'ctxtPagePageNo
        '
        Me.ctxtPagePageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageNo.CanGrow = False
        Me.ctxtPagePageNo.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(500.6664!, 10.00001!)
        Me.ctxtPagePageNo.Name = "ctxtPagePageNo"
        Me.ctxtPagePageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageNo.StylePriority.UseBorderColor = False
        Me.ctxtPagePageNo.StylePriority.UseFont = False
        Me.ctxtPagePageNo.Text = "Page No"
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(562.1666!, 10.00001!)
        Me.ntxtPagePageno.Name = "ntxtPagePageno"
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'XrLabel4
        '
        Me.XrLabel4.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel4.BorderColor = System.Drawing.Color.Black
        Me.XrLabel4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel4.CanGrow = False
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 122.0433!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(1106.474!, 9.166641!)
        Me.XrLabel4.StyleName = "ControlStyleFooter"
        Me.XrLabel4.StylePriority.UseBorderColor = False
        Me.XrLabel4.StylePriority.UseBorders = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UsePadding = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TopMarginBand1
        '
        Me.TopMarginBand1.HeightF = 8.0!
        Me.TopMarginBand1.Name = "TopMarginBand1"
        '
        'BottomMarginBand1
        '
        Me.BottomMarginBand1.HeightF = 8.0!
        Me.BottomMarginBand1.Name = "BottomMarginBand1"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrShape3, Me.XrShape2, Me.ntxtReportRepNo, Me.ctxtReportNo, Me.XrRptlbl15, Me.XrRptlbl7, Me.XrRptlbl2, Me.XrRptlbl1, Me.ctxtState, Me.ctxtReportHeader, Me.ctxtCityPinCode, Me.ctxtReportCompanyName, Me.ctxtAddress123, Me.ctxtReportRunDate, Me.dtxtReportRunDate, Me.ctxtReportRunTime, Me.ntxtReportRunTime, Me.ctxtReportPageNo, Me.ntxtReportPageno, Me.XrRptlbl3, Me.XrRptlbl4, Me.XrRptlbl5, Me.XrRptlbl6, Me.XrRptlbl8, Me.XrRptlbl9, Me.XrRptlbl10, Me.XrRptlbl11, Me.XrRptlbl12, Me.logoReportHeader, Me.XrRptlbl13, Me.XrRptlbl14, Me.XrLabel5})
        Me.ReportHeader.HeightF = 226.5415!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrShape3
        '
        Me.XrShape3.Angle = 270
        Me.XrShape3.BackColor = System.Drawing.Color.Empty
        Me.XrShape3.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape3.BorderWidth = 1.0!
        Me.XrShape3.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape3.LocationFloat = New DevExpress.Utils.PointFloat(14.99988!, 60.88!)
        Me.XrShape3.Name = "XrShape3"
        Me.XrShape3.Shape = ShapeLine1
        Me.XrShape3.SizeF = New System.Drawing.SizeF(1100.167!, 3.60833!)
        Me.XrShape3.StylePriority.UseBackColor = False
        Me.XrShape3.StylePriority.UseBorderColor = False
        Me.XrShape3.StylePriority.UseBorders = False
        Me.XrShape3.StylePriority.UseBorderWidth = False
        Me.XrShape3.StylePriority.UseForeColor = False
        '
        'XrShape2
        '
        Me.XrShape2.Angle = 270
        Me.XrShape2.BackColor = System.Drawing.Color.Empty
        Me.XrShape2.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape2.BorderWidth = 1.0!
        Me.XrShape2.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape2.LocationFloat = New DevExpress.Utils.PointFloat(14.0!, 160.07!)
        Me.XrShape2.Name = "XrShape2"
        Me.XrShape2.Shape = ShapeLine2
        Me.XrShape2.SizeF = New System.Drawing.SizeF(1100.167!, 3.60833!)
        Me.XrShape2.StylePriority.UseBackColor = False
        Me.XrShape2.StylePriority.UseBorderColor = False
        Me.XrShape2.StylePriority.UseBorders = False
        Me.XrShape2.StylePriority.UseBorderWidth = False
        Me.XrShape2.StylePriority.UseForeColor = False
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(835.3334!, 10.00001!)
        Me.ntxtReportRepNo.Name = "ntxtReportRepNo"
        Me.ntxtReportRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtReportRepNo.StylePriority.UseFont = False
        Me.ntxtReportRepNo.Text = "ntxtReportRepNo"
        '
        'ctxtReportNo
        '
        Me.ctxtReportNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportNo.CanGrow = False
        Me.ctxtReportNo.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(785.3334!, 10.00001!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = "Report No"
        '
        'XrRptlbl15
        '
        Me.XrRptlbl15.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl15.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl15.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl15.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl15.LocationFloat = New DevExpress.Utils.PointFloat(977.6404!, 188.0347!)
        Me.XrRptlbl15.Name = "XrRptlbl15"
        Me.XrRptlbl15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl15.SizeF = New System.Drawing.SizeF(142.8334!, 29.34012!)
        Me.XrRptlbl15.StyleName = "ControlStyleHeader"
        Me.XrRptlbl15.StylePriority.UseBorderColor = False
        Me.XrRptlbl15.StylePriority.UseBorders = False
        Me.XrRptlbl15.StylePriority.UseFont = False
        Me.XrRptlbl15.StylePriority.UseTextAlignment = False
        Me.XrRptlbl15.Text = "IsActive"
        Me.XrRptlbl15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl7
        '
        Me.XrRptlbl7.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl7.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl7.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl7.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl7.LocationFloat = New DevExpress.Utils.PointFloat(643.9998!, 188.0349!)
        Me.XrRptlbl7.Name = "XrRptlbl7"
        Me.XrRptlbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl7.SizeF = New System.Drawing.SizeF(45.0!, 29.3401!)
        Me.XrRptlbl7.StyleName = "ControlStyleHeader"
        Me.XrRptlbl7.StylePriority.UseBorderColor = False
        Me.XrRptlbl7.StylePriority.UseBorders = False
        Me.XrRptlbl7.StylePriority.UseFont = False
        Me.XrRptlbl7.StylePriority.UseTextAlignment = False
        Me.XrRptlbl7.Text = "Status"
        Me.XrRptlbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl2
        '
        Me.XrRptlbl2.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl2.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl2.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl2.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl2.LocationFloat = New DevExpress.Utils.PointFloat(88.49987!, 188.0349!)
        Me.XrRptlbl2.Name = "XrRptlbl2"
        Me.XrRptlbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl2.SizeF = New System.Drawing.SizeF(208.097!, 29.34006!)
        Me.XrRptlbl2.StyleName = "ControlStyleHeader"
        Me.XrRptlbl2.StylePriority.UseBorderColor = False
        Me.XrRptlbl2.StylePriority.UseBorders = False
        Me.XrRptlbl2.StylePriority.UseFont = False
        Me.XrRptlbl2.StylePriority.UseTextAlignment = False
        Me.XrRptlbl2.Text = "Account No."
        Me.XrRptlbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl1
        '
        Me.XrRptlbl1.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl1.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrRptlbl1.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl1.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl1.LocationFloat = New DevExpress.Utils.PointFloat(13.99986!, 188.0399!)
        Me.XrRptlbl1.Name = "XrRptlbl1"
        Me.XrRptlbl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl1.SizeF = New System.Drawing.SizeF(74.5!, 29.34177!)
        Me.XrRptlbl1.StyleName = "ControlStyleHeader"
        Me.XrRptlbl1.StylePriority.UseBorderColor = False
        Me.XrRptlbl1.StylePriority.UseBorders = False
        Me.XrRptlbl1.StylePriority.UseFont = False
        Me.XrRptlbl1.StylePriority.UseTextAlignment = False
        Me.XrRptlbl1.Text = "COMPANYID"
        Me.XrRptlbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ctxtState
        '
        Me.ctxtState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtState.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(14.0!, 143.07!)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(525.0001!, 15.0!)
        Me.ctxtState.StylePriority.UseBackColor = False
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.StylePriority.UseTextAlignment = False
        Me.ctxtState.Text = "ctxtState"
        Me.ctxtState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New DevExpress.Drawing.DXFont("Calibri", 10.2!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(13.99979!, 36.88174!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(992.5!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "ctxtReportHeader"
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtCityPinCode.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 126.0682!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(524.9999!, 15.0!)
        Me.ctxtCityPinCode.StylePriority.UseBackColor = False
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.StylePriority.UseTextAlignment = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        Me.ctxtCityPinCode.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New DevExpress.Drawing.DXFont("Calibri", 12.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 72.73!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(992.5!, 23.0!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtAddress123.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 109.5683!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(525.0!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseBackColor = False
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.StylePriority.UseTextAlignment = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        Me.ctxtAddress123.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportRunDate
        '
        Me.ctxtReportRunDate.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunDate.CanGrow = False
        Me.ctxtReportRunDate.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.ctxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(14.99988!, 10.00001!)
        Me.ctxtReportRunDate.Name = "ctxtReportRunDate"
        Me.ctxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunDate.StylePriority.UseBorderColor = False
        Me.ctxtReportRunDate.StylePriority.UseFont = False
        Me.ctxtReportRunDate.Text = "Run Date"
        '
        'dtxtReportRunDate
        '
        Me.dtxtReportRunDate.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.dtxtReportRunDate.Format = "{0:MMM-dd-yyyy}"
        Me.dtxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(75.50002!, 10.00001!)
        Me.dtxtReportRunDate.Name = "dtxtReportRunDate"
        Me.dtxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtReportRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtReportRunDate.StylePriority.UseFont = False
        '
        'ctxtReportRunTime
        '
        Me.ctxtReportRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunTime.CanGrow = False
        Me.ctxtReportRunTime.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.ctxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(261.6667!, 10.00001!)
        Me.ctxtReportRunTime.Name = "ctxtReportRunTime"
        Me.ctxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunTime.StylePriority.UseBorderColor = False
        Me.ctxtReportRunTime.StylePriority.UseFont = False
        Me.ctxtReportRunTime.Text = "Run Time"
        '
        'ntxtReportRunTime
        '
        Me.ntxtReportRunTime.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtReportRunTime.Format = "{0:hh:mm tt}"
        Me.ntxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(324.1667!, 10.00001!)
        Me.ntxtReportRunTime.Name = "ntxtReportRunTime"
        Me.ntxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtReportRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtReportRunTime.StylePriority.UseFont = False
        '
        'ctxtReportPageNo
        '
        Me.ctxtReportPageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportPageNo.CanGrow = False
        Me.ctxtReportPageNo.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!)
        Me.ctxtReportPageNo.LocationFloat = New DevExpress.Utils.PointFloat(499.6665!, 10.00001!)
        Me.ctxtReportPageNo.Name = "ctxtReportPageNo"
        Me.ctxtReportPageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportPageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportPageNo.StylePriority.UseBorderColor = False
        Me.ctxtReportPageNo.StylePriority.UseFont = False
        Me.ctxtReportPageNo.Text = "Page No"
        '
        'ntxtReportPageno
        '
        Me.ntxtReportPageno.Font = New DevExpress.Drawing.DXFont("Calibri", 7.8!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtReportPageno.LocationFloat = New DevExpress.Utils.PointFloat(562.1666!, 10.00001!)
        Me.ntxtReportPageno.Name = "ntxtReportPageno"
        Me.ntxtReportPageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportPageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtReportPageno.StylePriority.UseFont = False
        '
        'XrRptlbl3
        '
        Me.XrRptlbl3.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl3.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl3.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl3.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl3.LocationFloat = New DevExpress.Utils.PointFloat(296.5969!, 188.0349!)
        Me.XrRptlbl3.Name = "XrRptlbl3"
        Me.XrRptlbl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl3.SizeF = New System.Drawing.SizeF(71.06961!, 29.3401!)
        Me.XrRptlbl3.StyleName = "ControlStyleHeader"
        Me.XrRptlbl3.StylePriority.UseBorderColor = False
        Me.XrRptlbl3.StylePriority.UseBorders = False
        Me.XrRptlbl3.StylePriority.UseFont = False
        Me.XrRptlbl3.StylePriority.UseTextAlignment = False
        Me.XrRptlbl3.Text = "CCUCODE"
        Me.XrRptlbl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl4
        '
        Me.XrRptlbl4.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl4.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl4.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl4.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl4.LocationFloat = New DevExpress.Utils.PointFloat(367.6664!, 188.0349!)
        Me.XrRptlbl4.Name = "XrRptlbl4"
        Me.XrRptlbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl4.SizeF = New System.Drawing.SizeF(118.1668!, 29.34006!)
        Me.XrRptlbl4.StyleName = "ControlStyleHeader"
        Me.XrRptlbl4.StylePriority.UseBorderColor = False
        Me.XrRptlbl4.StylePriority.UseBorders = False
        Me.XrRptlbl4.StylePriority.UseFont = False
        Me.XrRptlbl4.StylePriority.UseTextAlignment = False
        Me.XrRptlbl4.Text = "Culture"
        Me.XrRptlbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl5
        '
        Me.XrRptlbl5.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl5.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl5.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl5.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl5.LocationFloat = New DevExpress.Utils.PointFloat(485.8332!, 188.0349!)
        Me.XrRptlbl5.Name = "XrRptlbl5"
        Me.XrRptlbl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl5.SizeF = New System.Drawing.SizeF(77.33334!, 29.34006!)
        Me.XrRptlbl5.StyleName = "ControlStyleHeader"
        Me.XrRptlbl5.StylePriority.UseBorderColor = False
        Me.XrRptlbl5.StylePriority.UseBorders = False
        Me.XrRptlbl5.StylePriority.UseFont = False
        Me.XrRptlbl5.StylePriority.UseTextAlignment = False
        Me.XrRptlbl5.Text = "PartySRNO"
        Me.XrRptlbl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl6
        '
        Me.XrRptlbl6.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl6.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl6.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl6.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl6.LocationFloat = New DevExpress.Utils.PointFloat(563.1665!, 188.0349!)
        Me.XrRptlbl6.Name = "XrRptlbl6"
        Me.XrRptlbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl6.SizeF = New System.Drawing.SizeF(80.83331!, 29.34006!)
        Me.XrRptlbl6.StyleName = "ControlStyleHeader"
        Me.XrRptlbl6.StylePriority.UseBorderColor = False
        Me.XrRptlbl6.StylePriority.UseBorders = False
        Me.XrRptlbl6.StylePriority.UseFont = False
        Me.XrRptlbl6.StylePriority.UseTextAlignment = False
        Me.XrRptlbl6.Text = "Party Code"
        Me.XrRptlbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl8
        '
        Me.XrRptlbl8.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl8.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl8.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl8.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl8.LocationFloat = New DevExpress.Utils.PointFloat(688.9998!, 188.0349!)
        Me.XrRptlbl8.Name = "XrRptlbl8"
        Me.XrRptlbl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl8.SizeF = New System.Drawing.SizeF(45.0!, 29.3401!)
        Me.XrRptlbl8.StyleName = "ControlStyleHeader"
        Me.XrRptlbl8.StylePriority.UseBorderColor = False
        Me.XrRptlbl8.StylePriority.UseBorders = False
        Me.XrRptlbl8.StylePriority.UseFont = False
        Me.XrRptlbl8.StylePriority.UseTextAlignment = False
        Me.XrRptlbl8.Text = "GNO"
        Me.XrRptlbl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl9
        '
        Me.XrRptlbl9.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl9.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl9.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl9.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl9.LocationFloat = New DevExpress.Utils.PointFloat(733.9998!, 188.0349!)
        Me.XrRptlbl9.Name = "XrRptlbl9"
        Me.XrRptlbl9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl9.SizeF = New System.Drawing.SizeF(52.33337!, 29.34006!)
        Me.XrRptlbl9.StyleName = "ControlStyleHeader"
        Me.XrRptlbl9.StylePriority.UseBorderColor = False
        Me.XrRptlbl9.StylePriority.UseBorders = False
        Me.XrRptlbl9.StylePriority.UseFont = False
        Me.XrRptlbl9.StylePriority.UseTextAlignment = False
        Me.XrRptlbl9.Text = "GroupNo"
        Me.XrRptlbl9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl10
        '
        Me.XrRptlbl10.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl10.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl10.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl10.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl10.LocationFloat = New DevExpress.Utils.PointFloat(786.3332!, 188.0349!)
        Me.XrRptlbl10.Name = "XrRptlbl10"
        Me.XrRptlbl10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl10.SizeF = New System.Drawing.SizeF(73.64105!, 29.34006!)
        Me.XrRptlbl10.StyleName = "ControlStyleHeader"
        Me.XrRptlbl10.StylePriority.UseBorderColor = False
        Me.XrRptlbl10.StylePriority.UseBorders = False
        Me.XrRptlbl10.StylePriority.UseFont = False
        Me.XrRptlbl10.StylePriority.UseTextAlignment = False
        Me.XrRptlbl10.Text = "Company Name"
        Me.XrRptlbl10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl11
        '
        Me.XrRptlbl11.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl11.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl11.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl11.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl11.LocationFloat = New DevExpress.Utils.PointFloat(859.9744!, 188.0349!)
        Me.XrRptlbl11.Name = "XrRptlbl11"
        Me.XrRptlbl11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl11.SizeF = New System.Drawing.SizeF(49.83325!, 29.34006!)
        Me.XrRptlbl11.StyleName = "ControlStyleHeader"
        Me.XrRptlbl11.StylePriority.UseBorderColor = False
        Me.XrRptlbl11.StylePriority.UseBorders = False
        Me.XrRptlbl11.StylePriority.UseFont = False
        Me.XrRptlbl11.StylePriority.UseTextAlignment = False
        Me.XrRptlbl11.Text = "Title"
        Me.XrRptlbl11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl12
        '
        Me.XrRptlbl12.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl12.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl12.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl12.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl12.LocationFloat = New DevExpress.Utils.PointFloat(909.8076!, 188.0349!)
        Me.XrRptlbl12.Name = "XrRptlbl12"
        Me.XrRptlbl12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl12.SizeF = New System.Drawing.SizeF(68.50342!, 29.34006!)
        Me.XrRptlbl12.StyleName = "ControlStyleHeader"
        Me.XrRptlbl12.StylePriority.UseBorderColor = False
        Me.XrRptlbl12.StylePriority.UseBorders = False
        Me.XrRptlbl12.StylePriority.UseFont = False
        Me.XrRptlbl12.StylePriority.UseTextAlignment = False
        Me.XrRptlbl12.Text = "Location"
        Me.XrRptlbl12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(924.0004!, 102.07!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrRptlbl13
        '
        Me.XrRptlbl13.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl13.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl13.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrRptlbl13.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl13.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl13.LocationFloat = New DevExpress.Utils.PointFloat(978.3109!, 188.0347!)
        Me.XrRptlbl13.Name = "XrRptlbl13"
        Me.XrRptlbl13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl13.SizeF = New System.Drawing.SizeF(70.3559!, 29.34013!)
        Me.XrRptlbl13.StyleName = "ControlStyleHeader"
        Me.XrRptlbl13.StylePriority.UseBorderColor = False
        Me.XrRptlbl13.StylePriority.UseBorders = False
        Me.XrRptlbl13.StylePriority.UseFont = False
        Me.XrRptlbl13.StylePriority.UseTextAlignment = False
        Me.XrRptlbl13.Text = "Sort"
        Me.XrRptlbl13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl14
        '
        Me.XrRptlbl14.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl14.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl14.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrRptlbl14.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl14.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl14.LocationFloat = New DevExpress.Utils.PointFloat(1047.308!, 188.0347!)
        Me.XrRptlbl14.Name = "XrRptlbl14"
        Me.XrRptlbl14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl14.SizeF = New System.Drawing.SizeF(73.1665!, 29.34013!)
        Me.XrRptlbl14.StyleName = "ControlStyleHeader"
        Me.XrRptlbl14.StylePriority.UseBorderColor = False
        Me.XrRptlbl14.StylePriority.UseBorders = False
        Me.XrRptlbl14.StylePriority.UseFont = False
        Me.XrRptlbl14.StylePriority.UseTextAlignment = False
        Me.XrRptlbl14.Text = "Updated"
        Me.XrRptlbl14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel5.BorderColor = System.Drawing.Color.Black
        Me.XrLabel5.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Regular), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(13.99976!, 217.3749!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(1106.474!, 9.166641!)
        Me.XrLabel5.StyleName = "ControlStyleFooter"
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseBorders = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UsePadding = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtTotal})
        Me.ReportFooter.HeightF = 25.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'ctxtTotal
        '
        Me.ctxtTotal.BackColor = System.Drawing.Color.LightGray
        Me.ctxtTotal.BorderColor = System.Drawing.Color.Black
        Me.ctxtTotal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New DevExpress.Drawing.DXFont("Calibri", 9.0!, CType((DevExpress.Drawing.DXFontStyle.Bold), DevExpress.Drawing.DXFontStyle), DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(13.99994!, 0.0!)
        Me.ctxtTotal.Name = "ctxtTotal"
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(1095.64!, 25.0!)
        Me.ctxtTotal.StyleName = "ControlStyleFooter"
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.StylePriority.UseTextAlignment = False
        Me.ctxtTotal.Text = "ReportFooter"
        Me.ctxtTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'PageFooter
        '
        Me.PageFooter.HeightF = 8.333333!
        Me.PageFooter.Name = "PageFooter"
        '
        'ControlStyleEven
        '
        Me.ControlStyleEven.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ControlStyleEven.Name = "ControlStyleEven"
        Me.ControlStyleEven.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ControlStyleOdd
        '
        Me.ControlStyleOdd.BackColor = System.Drawing.Color.White
        Me.ControlStyleOdd.Name = "ControlStyleOdd"
        Me.ControlStyleOdd.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ControlStyleHeader
        '
        Me.ControlStyleHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.ControlStyleHeader.ForeColor = System.Drawing.Color.White
        Me.ControlStyleHeader.Name = "ControlStyleHeader"
        Me.ControlStyleHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ControlStyleFooter
        '
        Me.ControlStyleFooter.BackColor = System.Drawing.Color.DarkOrange
        Me.ControlStyleFooter.ForeColor = System.Drawing.Color.White
        Me.ControlStyleFooter.Name = "ControlStyleFooter"
        Me.ControlStyleFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ReportComClient
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.ReportHeader, Me.Detail, Me.PageHeader, Me.TopMarginBand1, Me.BottomMarginBand1, Me.ReportFooter, Me.PageFooter})
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(6.0!, 10.0!, 8.0!, 8.0!)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ScriptsSource = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "function pageno(){ " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " return (""{0:MMM-dd-yyyy}"", Date.Now() );" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "};" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.ControlStyleEven, Me.ControlStyleOdd, Me.ControlStyleHeader, Me.ControlStyleFooter})
        Me.Version = "3003.0.8.0"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
