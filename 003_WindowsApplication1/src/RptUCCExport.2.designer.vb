Partial Class RptUCCExport
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim OLineS As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim OLineS1 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.ctxtClientcode = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ctxtClientname = New DevExpress.XtraReports.UI.XRTableCell()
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
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLbl16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLbl10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.logoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPagePageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.FormattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrRptlbl16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape3 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrShape2 = New DevExpress.XtraReports.UI.XRShape()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl14 = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.XrTable1.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 0.0!)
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
        Me.XrTableRow1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.ctxtClientcode, Me.ctxtClientname, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16})
        Me.XrTableRow1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 10.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.StylePriority.UseFont = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'ctxtClientcode
        '
        Me.ctxtClientcode.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.ctxtClientcode.EvenStyleName = "ControlStyleEven"
        Me.ctxtClientcode.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtClientcode.Name = "ctxtClientcode"
        Me.ctxtClientcode.StylePriority.UseBorders = False
        Me.ctxtClientcode.StylePriority.UseFont = False
        Me.ctxtClientcode.StylePriority.UsePadding = False
        Me.ctxtClientcode.Text = "ctxtClientcode"
        Me.ctxtClientcode.Weight = 0.27650531000260714R
        '
        'ctxtClientname
        '
        Me.ctxtClientname.CanGrow = False
        Me.ctxtClientname.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtClientname.Name = "ctxtClientname"
        Me.ctxtClientname.StylePriority.UseFont = False
        Me.ctxtClientname.Text = "ctxtClientname"
        Me.ctxtClientname.Weight = 0.58276282240917851R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.21609546132124083R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 3, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.18159029738601548R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.20413190330341602R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.20416928568033926R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.22268907185241307R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.Text = "XrTableCell8"
        Me.XrTableCell8.Weight = 0.2099502494578739R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.Text = "XrTableCell9"
        Me.XrTableCell9.Weight = 0.1942344403277854R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseFont = False
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 0.273316997878217R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseFont = False
        Me.XrTableCell11.Text = "XrTableCell11"
        Me.XrTableCell11.Weight = 0.21620089983804852R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseFont = False
        Me.XrTableCell12.Text = "XrTableCell12"
        Me.XrTableCell12.Weight = 0.25424877487132924R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseFont = False
        Me.XrTableCell13.Text = "XrTableCell13"
        Me.XrTableCell13.Weight = 0.2560920575700178R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseFont = False
        Me.XrTableCell14.Text = "XrTableCell14"
        Me.XrTableCell14.Weight = 0.27155595385583964R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseFont = False
        Me.XrTableCell15.Text = "XrTableCell15"
        Me.XrTableCell15.Weight = 0.2739786953884214R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseFont = False
        Me.XrTableCell16.Text = "XrTableCell16"
        Me.XrTableCell16.Weight = 0.269132892100937R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLbl16, Me.XrLbl4, Me.XrLbl3, Me.XrLbl6, Me.XrLbl5, Me.XrLbl7, Me.XrLbl13, Me.XrLbl1, Me.XrLbl2, Me.XrLbl14, Me.XrLbl12, Me.XrLbl15, Me.XrLbl9, Me.XrLbl8, Me.XrLbl11, Me.XrLbl10, Me.ntxtPageRepNo, Me.XrLabel3, Me.XrLabel2, Me.XrPageInfo2, Me.XrLabel1, Me.XrPageInfo1, Me.logoPageHeader, Me.ctxtPageHeader, Me.ctxtPageCompanyName, Me.ctxtPagePageNo, Me.ntxtPagePageno, Me.XrLabel4})
        Me.PageHeader.HeightF = 131.2101!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLbl16
        '
        Me.XrLbl16.BackColor = System.Drawing.Color.Empty
        Me.XrLbl16.BorderColor = System.Drawing.Color.Maroon
        Me.XrLbl16.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl16.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl16.ForeColor = System.Drawing.Color.Black
        Me.XrLbl16.LocationFloat = New DevExpress.Utils.PointFloat(1047.962!, 92.70348!)
        Me.XrLbl16.Name = "XrLbl16"
        Me.XrLbl16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl16.SizeF = New System.Drawing.SizeF(73.1665!, 29.34!)
        Me.XrLbl16.StyleName = "ControlStyleHeader"
        Me.XrLbl16.StylePriority.UseBorderColor = False
        Me.XrLbl16.StylePriority.UseBorders = False
        Me.XrLbl16.StylePriority.UseFont = False
        Me.XrLbl16.StylePriority.UseTextAlignment = False
        Me.XrLbl16.Text = "TIPO DE REF."
        Me.XrLbl16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl4
        '
        Me.XrLbl4.BackColor = System.Drawing.Color.Empty
        Me.XrLbl4.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl4.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl4.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl4.ForeColor = System.Drawing.Color.Black
        Me.XrLbl4.LocationFloat = New DevExpress.Utils.PointFloat(303.7398!, 92.70335!)
        Me.XrLbl4.Name = "XrLbl4"
        Me.XrLbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl4.SizeF = New System.Drawing.SizeF(48.92657!, 29.34001!)
        Me.XrLbl4.StyleName = "ControlStyleHeader"
        Me.XrLbl4.StylePriority.UseBorderColor = False
        Me.XrLbl4.StylePriority.UseBorders = False
        Me.XrLbl4.StylePriority.UseFont = False
        Me.XrLbl4.StylePriority.UseTextAlignment = False
        Me.XrLbl4.Text = "D.C."
        Me.XrLbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl3
        '
        Me.XrLbl3.BackColor = System.Drawing.Color.Empty
        Me.XrLbl3.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl3.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl3.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl3.ForeColor = System.Drawing.Color.Black
        Me.XrLbl3.LocationFloat = New DevExpress.Utils.PointFloat(245.5162!, 92.70332!)
        Me.XrLbl3.Name = "XrLbl3"
        Me.XrLbl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl3.SizeF = New System.Drawing.SizeF(58.22357!, 29.34003!)
        Me.XrLbl3.StyleName = "ControlStyleHeader"
        Me.XrLbl3.StylePriority.UseBorderColor = False
        Me.XrLbl3.StylePriority.UseBorders = False
        Me.XrLbl3.StylePriority.UseFont = False
        Me.XrLbl3.StylePriority.UseTextAlignment = False
        Me.XrLbl3.Text = "D.F."
        Me.XrLbl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl6
        '
        Me.XrLbl6.BackColor = System.Drawing.Color.Empty
        Me.XrLbl6.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl6.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl6.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl6.ForeColor = System.Drawing.Color.Black
        Me.XrLbl6.LocationFloat = New DevExpress.Utils.PointFloat(407.6666!, 92.70335!)
        Me.XrLbl6.Name = "XrLbl6"
        Me.XrLbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl6.SizeF = New System.Drawing.SizeF(55.01022!, 29.34001!)
        Me.XrLbl6.StyleName = "ControlStyleHeader"
        Me.XrLbl6.StylePriority.UseBorderColor = False
        Me.XrLbl6.StylePriority.UseBorders = False
        Me.XrLbl6.StylePriority.UseFont = False
        Me.XrLbl6.StylePriority.UseTextAlignment = False
        Me.XrLbl6.Text = "MONEDA"
        Me.XrLbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl5
        '
        Me.XrLbl5.BackColor = System.Drawing.Color.Empty
        Me.XrLbl5.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl5.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl5.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl5.ForeColor = System.Drawing.Color.Black
        Me.XrLbl5.LocationFloat = New DevExpress.Utils.PointFloat(352.6664!, 92.70335!)
        Me.XrLbl5.Name = "XrLbl5"
        Me.XrLbl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl5.SizeF = New System.Drawing.SizeF(55.00018!, 29.34001!)
        Me.XrLbl5.StyleName = "ControlStyleHeader"
        Me.XrLbl5.StylePriority.UseBorderColor = False
        Me.XrLbl5.StylePriority.UseBorders = False
        Me.XrLbl5.StylePriority.UseFont = False
        Me.XrLbl5.StylePriority.UseTextAlignment = False
        Me.XrLbl5.Text = "TIPO DE S"
        Me.XrLbl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl7
        '
        Me.XrLbl7.BackColor = System.Drawing.Color.Empty
        Me.XrLbl7.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl7.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl7.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl7.ForeColor = System.Drawing.Color.Black
        Me.XrLbl7.LocationFloat = New DevExpress.Utils.PointFloat(462.6768!, 92.70335!)
        Me.XrLbl7.Name = "XrLbl7"
        Me.XrLbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl7.SizeF = New System.Drawing.SizeF(60.00003!, 29.34003!)
        Me.XrLbl7.StyleName = "ControlStyleHeader"
        Me.XrLbl7.StylePriority.UseBorderColor = False
        Me.XrLbl7.StylePriority.UseBorders = False
        Me.XrLbl7.StylePriority.UseFont = False
        Me.XrLbl7.StylePriority.UseTextAlignment = False
        Me.XrLbl7.Text = "COD. EQUI."
        Me.XrLbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl13
        '
        Me.XrLbl13.BackColor = System.Drawing.Color.Empty
        Me.XrLbl13.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl13.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl13.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl13.ForeColor = System.Drawing.Color.Black
        Me.XrLbl13.LocationFloat = New DevExpress.Utils.PointFloat(831.3076!, 92.70338!)
        Me.XrLbl13.Name = "XrLbl13"
        Me.XrLbl13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl13.SizeF = New System.Drawing.SizeF(69.66687!, 29.3401!)
        Me.XrLbl13.StyleName = "ControlStyleHeader"
        Me.XrLbl13.StylePriority.UseBorderColor = False
        Me.XrLbl13.StylePriority.UseBorders = False
        Me.XrLbl13.StylePriority.UseFont = False
        Me.XrLbl13.StylePriority.UseTextAlignment = False
        Me.XrLbl13.Text = "TOT S MO"
        Me.XrLbl13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl1
        '
        Me.XrLbl1.BackColor = System.Drawing.Color.Empty
        Me.XrLbl1.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl1.ForeColor = System.Drawing.Color.Black
        Me.XrLbl1.LocationFloat = New DevExpress.Utils.PointFloat(13.99984!, 92.70332!)
        Me.XrLbl1.Name = "XrLbl1"
        Me.XrLbl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl1.SizeF = New System.Drawing.SizeF(74.50001!, 29.34!)
        Me.XrLbl1.StyleName = "ControlStyleHeader"
        Me.XrLbl1.StylePriority.UseBorderColor = False
        Me.XrLbl1.StylePriority.UseBorders = False
        Me.XrLbl1.StylePriority.UseFont = False
        Me.XrLbl1.StylePriority.UseTextAlignment = False
        Me.XrLbl1.Text = "CASA/U.N."
        Me.XrLbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl2
        '
        Me.XrLbl2.BackColor = System.Drawing.Color.Empty
        Me.XrLbl2.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl2.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl2.ForeColor = System.Drawing.Color.Black
        Me.XrLbl2.LocationFloat = New DevExpress.Utils.PointFloat(88.49987!, 92.70332!)
        Me.XrLbl2.Name = "XrLbl2"
        Me.XrLbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl2.SizeF = New System.Drawing.SizeF(157.0164!, 29.34!)
        Me.XrLbl2.StyleName = "ControlStyleHeader"
        Me.XrLbl2.StylePriority.UseBorderColor = False
        Me.XrLbl2.StylePriority.UseBorders = False
        Me.XrLbl2.StylePriority.UseFont = False
        Me.XrLbl2.StylePriority.UseTextAlignment = False
        Me.XrLbl2.Text = "DESC. COMERCIAL"
        Me.XrLbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl14
        '
        Me.XrLbl14.BackColor = System.Drawing.Color.Empty
        Me.XrLbl14.BorderColor = System.Drawing.Color.Maroon
        Me.XrLbl14.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl14.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl14.ForeColor = System.Drawing.Color.Black
        Me.XrLbl14.LocationFloat = New DevExpress.Utils.PointFloat(900.9744!, 92.70342!)
        Me.XrLbl14.Name = "XrLbl14"
        Me.XrLbl14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl14.SizeF = New System.Drawing.SizeF(73.1665!, 29.34003!)
        Me.XrLbl14.StyleName = "ControlStyleHeader"
        Me.XrLbl14.StylePriority.UseBorderColor = False
        Me.XrLbl14.StylePriority.UseBorders = False
        Me.XrLbl14.StylePriority.UseFont = False
        Me.XrLbl14.StylePriority.UseTextAlignment = False
        Me.XrLbl14.Text = "LABORATORIO"
        Me.XrLbl14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl12
        '
        Me.XrLbl12.BackColor = System.Drawing.Color.Empty
        Me.XrLbl12.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl12.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl12.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl12.ForeColor = System.Drawing.Color.Black
        Me.XrLbl12.LocationFloat = New DevExpress.Utils.PointFloat(763.471!, 92.70322!)
        Me.XrLbl12.Name = "XrLbl12"
        Me.XrLbl12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl12.SizeF = New System.Drawing.SizeF(68.50342!, 29.34!)
        Me.XrLbl12.StyleName = "ControlStyleHeader"
        Me.XrLbl12.StylePriority.UseBorderColor = False
        Me.XrLbl12.StylePriority.UseBorders = False
        Me.XrLbl12.StylePriority.UseFont = False
        Me.XrLbl12.StylePriority.UseTextAlignment = False
        Me.XrLbl12.Text = "VALOR PAQ."
        Me.XrLbl12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl15
        '
        Me.XrLbl15.BackColor = System.Drawing.Color.Empty
        Me.XrLbl15.BorderColor = System.Drawing.Color.Maroon
        Me.XrLbl15.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl15.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl15.ForeColor = System.Drawing.Color.Black
        Me.XrLbl15.LocationFloat = New DevExpress.Utils.PointFloat(974.1409!, 92.70348!)
        Me.XrLbl15.Name = "XrLbl15"
        Me.XrLbl15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl15.SizeF = New System.Drawing.SizeF(73.81927!, 29.34!)
        Me.XrLbl15.StyleName = "ControlStyleHeader"
        Me.XrLbl15.StylePriority.UseBorderColor = False
        Me.XrLbl15.StylePriority.UseBorders = False
        Me.XrLbl15.StylePriority.UseFont = False
        Me.XrLbl15.StylePriority.UseTextAlignment = False
        Me.XrLbl15.Text = "CLAS. TERA."
        Me.XrLbl15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl9
        '
        Me.XrLbl9.BackColor = System.Drawing.Color.Empty
        Me.XrLbl9.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl9.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl9.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl9.ForeColor = System.Drawing.Color.Black
        Me.XrLbl9.LocationFloat = New DevExpress.Utils.PointFloat(579.2447!, 92.70338!)
        Me.XrLbl9.Name = "XrLbl9"
        Me.XrLbl9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl9.SizeF = New System.Drawing.SizeF(52.33337!, 29.34!)
        Me.XrLbl9.StyleName = "ControlStyleHeader"
        Me.XrLbl9.StylePriority.UseBorderColor = False
        Me.XrLbl9.StylePriority.UseBorders = False
        Me.XrLbl9.StylePriority.UseFont = False
        Me.XrLbl9.StylePriority.UseTextAlignment = False
        Me.XrLbl9.Text = "PUB CO"
        Me.XrLbl9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl8
        '
        Me.XrLbl8.BackColor = System.Drawing.Color.Empty
        Me.XrLbl8.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl8.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl8.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl8.ForeColor = System.Drawing.Color.Black
        Me.XrLbl8.LocationFloat = New DevExpress.Utils.PointFloat(522.6768!, 92.70335!)
        Me.XrLbl8.Name = "XrLbl8"
        Me.XrLbl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl8.SizeF = New System.Drawing.SizeF(56.56787!, 29.34003!)
        Me.XrLbl8.StyleName = "ControlStyleHeader"
        Me.XrLbl8.StylePriority.UseBorderColor = False
        Me.XrLbl8.StylePriority.UseBorders = False
        Me.XrLbl8.StylePriority.UseFont = False
        Me.XrLbl8.StylePriority.UseTextAlignment = False
        Me.XrLbl8.Text = "PUB UNIT"
        Me.XrLbl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl11
        '
        Me.XrLbl11.BackColor = System.Drawing.Color.Empty
        Me.XrLbl11.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl11.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl11.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl11.ForeColor = System.Drawing.Color.Black
        Me.XrLbl11.LocationFloat = New DevExpress.Utils.PointFloat(705.2191!, 92.70338!)
        Me.XrLbl11.Name = "XrLbl11"
        Me.XrLbl11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl11.SizeF = New System.Drawing.SizeF(58.25189!, 29.34!)
        Me.XrLbl11.StyleName = "ControlStyleHeader"
        Me.XrLbl11.StylePriority.UseBorderColor = False
        Me.XrLbl11.StylePriority.UseBorders = False
        Me.XrLbl11.StylePriority.UseFont = False
        Me.XrLbl11.StylePriority.UseTextAlignment = False
        Me.XrLbl11.Text = "TOT MONE"
        Me.XrLbl11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLbl10
        '
        Me.XrLbl10.BackColor = System.Drawing.Color.Empty
        Me.XrLbl10.BorderColor = System.Drawing.Color.Transparent
        Me.XrLbl10.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrLbl10.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLbl10.ForeColor = System.Drawing.Color.Black
        Me.XrLbl10.LocationFloat = New DevExpress.Utils.PointFloat(631.5781!, 92.70338!)
        Me.XrLbl10.Name = "XrLbl10"
        Me.XrLbl10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLbl10.SizeF = New System.Drawing.SizeF(73.64105!, 29.34!)
        Me.XrLbl10.StyleName = "ControlStyleHeader"
        Me.XrLbl10.StylePriority.UseBorderColor = False
        Me.XrLbl10.StylePriority.UseBorders = False
        Me.XrLbl10.StylePriority.UseFont = False
        Me.XrLbl10.StylePriority.UseTextAlignment = False
        Me.XrLbl10.Text = "TOT IMPO"
        Me.XrLbl10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(786.3333!, 10.00001!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Página "
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel2.CanGrow = False
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(265.9999!, 10.00001!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UsePadding = False
        Me.XrLabel2.Text = "Hora Reporte:"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo2.Format = "{0:h:mm tt}"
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
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(15.99998!, 10.00001!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UsePadding = False
        Me.XrLabel1.Text = "Fecha Reporte:"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.XrPageInfo1.Format = "{0:dd/MM/yyyy}"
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
        Me.logoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(924.0004!, 18.66669!)
        Me.logoPageHeader.Name = "logoPageHeader"
        Me.logoPageHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.CanShrink = True
        Me.ctxtPageCompanyName.Font = New DevExpress.Drawing.DXFont("Times New Roman", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.ctxtPagePageNo.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(500.6664!, 10.00001!)
        Me.ctxtPagePageNo.Name = "ctxtPagePageNo"
        Me.ctxtPagePageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageNo.StylePriority.UseBorderColor = False
        Me.ctxtPagePageNo.StylePriority.UseFont = False
        Me.ctxtPagePageNo.Text = "ctxtPagePageNo"
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.XrLabel4.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel4.CanGrow = False
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.AutoWidth = True
        Me.ctxtPageHeader.BackColor = System.Drawing.Color.Transparent
        Me.ctxtPageHeader.CanShrink = True
        Me.ctxtPageHeader.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtPageHeader.FormattingRules.Add(Me.FormattingRule1)
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(13.99994!, 56.66669!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.Scripts.OnBeforePrint = "ctxtPageHeader_BeforePrint"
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrRptlbl16, Me.XrRptlbl15, Me.XrShape3, Me.XrShape2, Me.ntxtReportRepNo, Me.ctxtReportNo, Me.XrRptlbl7, Me.XrRptlbl2, Me.XrRptlbl1, Me.ctxtState, Me.ctxtReportHeader, Me.ctxtCityPinCode, Me.ctxtReportCompanyName, Me.ctxtAddress123, Me.ctxtReportRunDate, Me.dtxtReportRunDate, Me.ctxtReportRunTime, Me.ntxtReportRunTime, Me.ctxtReportPageNo, Me.ntxtReportPageno, Me.XrRptlbl3, Me.XrRptlbl4, Me.XrRptlbl5, Me.XrRptlbl6, Me.XrRptlbl8, Me.XrRptlbl9, Me.XrRptlbl10, Me.XrRptlbl11, Me.XrRptlbl12, Me.logoReportHeader, Me.XrRptlbl13, Me.XrLabel5, Me.XrRptlbl14})
        Me.ReportHeader.HeightF = 226.5415!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrRptlbl16
        '
        Me.XrRptlbl16.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl16.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl16.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl16.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl16.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl16.LocationFloat = New DevExpress.Utils.PointFloat(1047.962!, 188.0419!)
        Me.XrRptlbl16.Name = "XrRptlbl16"
        Me.XrRptlbl16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl16.SizeF = New System.Drawing.SizeF(73.1665!, 29.34013!)
        Me.XrRptlbl16.StyleName = "ControlStyleHeader"
        Me.XrRptlbl16.StylePriority.UseBorderColor = False
        Me.XrRptlbl16.StylePriority.UseBorders = False
        Me.XrRptlbl16.StylePriority.UseFont = False
        Me.XrRptlbl16.StylePriority.UseTextAlignment = False
        Me.XrRptlbl16.Text = "TIPO DE REF."
        Me.XrRptlbl16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl15
        '
        Me.XrRptlbl15.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl15.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl15.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl15.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl15.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl15.LocationFloat = New DevExpress.Utils.PointFloat(974.1409!, 188.0419!)
        Me.XrRptlbl15.Name = "XrRptlbl15"
        Me.XrRptlbl15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl15.SizeF = New System.Drawing.SizeF(73.81927!, 29.34013!)
        Me.XrRptlbl15.StyleName = "ControlStyleHeader"
        Me.XrRptlbl15.StylePriority.UseBorderColor = False
        Me.XrRptlbl15.StylePriority.UseBorders = False
        Me.XrRptlbl15.StylePriority.UseFont = False
        Me.XrRptlbl15.StylePriority.UseTextAlignment = False
        Me.XrRptlbl15.Text = "CLAS. TERA."
        Me.XrRptlbl15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrShape3
        '
        Me.XrShape3.Angle = 270
        Me.XrShape3.BackColor = System.Drawing.Color.Empty
        Me.XrShape3.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape3.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrShape3.BorderWidth = 1.0!
        Me.XrShape3.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape3.LocationFloat = New DevExpress.Utils.PointFloat(14.99988!, 60.88!)
        Me.XrShape3.Name = "XrShape3"
        Me.XrShape3.Shape = OLineS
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
        Me.XrShape2.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrShape2.BorderWidth = 1.0!
        Me.XrShape2.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape2.LocationFloat = New DevExpress.Utils.PointFloat(14.0!, 160.07!)
        Me.XrShape2.Name = "XrShape2"
        Me.XrShape2.Shape = OLineS1
        Me.XrShape2.SizeF = New System.Drawing.SizeF(1100.167!, 3.60833!)
        Me.XrShape2.StylePriority.UseBackColor = False
        Me.XrShape2.StylePriority.UseBorderColor = False
        Me.XrShape2.StylePriority.UseBorders = False
        Me.XrShape2.StylePriority.UseBorderWidth = False
        Me.XrShape2.StylePriority.UseForeColor = False
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.ctxtReportNo.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(785.3334!, 10.00001!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = "Página "
        '
        'XrRptlbl7
        '
        Me.XrRptlbl7.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl7.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl7.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl7.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl7.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl7.LocationFloat = New DevExpress.Utils.PointFloat(462.6768!, 188.0419!)
        Me.XrRptlbl7.Name = "XrRptlbl7"
        Me.XrRptlbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl7.SizeF = New System.Drawing.SizeF(60.0!, 29.3401!)
        Me.XrRptlbl7.StyleName = "ControlStyleHeader"
        Me.XrRptlbl7.StylePriority.UseBorderColor = False
        Me.XrRptlbl7.StylePriority.UseBorders = False
        Me.XrRptlbl7.StylePriority.UseFont = False
        Me.XrRptlbl7.StylePriority.UseTextAlignment = False
        Me.XrRptlbl7.Text = "COD. EQUI."
        Me.XrRptlbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl2
        '
        Me.XrRptlbl2.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl2.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl2.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl2.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl2.LocationFloat = New DevExpress.Utils.PointFloat(88.49987!, 188.0349!)
        Me.XrRptlbl2.Name = "XrRptlbl2"
        Me.XrRptlbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl2.SizeF = New System.Drawing.SizeF(157.0163!, 29.34006!)
        Me.XrRptlbl2.StyleName = "ControlStyleHeader"
        Me.XrRptlbl2.StylePriority.UseBorderColor = False
        Me.XrRptlbl2.StylePriority.UseBorders = False
        Me.XrRptlbl2.StylePriority.UseFont = False
        Me.XrRptlbl2.StylePriority.UseTextAlignment = False
        Me.XrRptlbl2.Text = "DESC. COMERCIAL"
        Me.XrRptlbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl1
        '
        Me.XrRptlbl1.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl1.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.XrRptlbl1.Text = "CASA/U.N."
        Me.XrRptlbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ctxtState
        '
        Me.ctxtState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtState.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.ctxtReportHeader.Font = New DevExpress.Drawing.DXFont("Times New Roman", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.ctxtCityPinCode.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.ctxtReportCompanyName.Font = New DevExpress.Drawing.DXFont("Times New Roman", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(13.99976!, 79.07!)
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
        Me.ctxtAddress123.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.ctxtReportRunDate.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.ctxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(14.99988!, 10.00001!)
        Me.ctxtReportRunDate.Name = "ctxtReportRunDate"
        Me.ctxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunDate.StylePriority.UseBorderColor = False
        Me.ctxtReportRunDate.StylePriority.UseFont = False
        Me.ctxtReportRunDate.Text = "Fecha Reporte:"
        '
        'dtxtReportRunDate
        '
        Me.dtxtReportRunDate.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.dtxtReportRunDate.Format = "{0:dd/MM/yyyy}"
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
        Me.ctxtReportRunTime.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.ctxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(261.6667!, 10.00001!)
        Me.ctxtReportRunTime.Name = "ctxtReportRunTime"
        Me.ctxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunTime.StylePriority.UseBorderColor = False
        Me.ctxtReportRunTime.StylePriority.UseFont = False
        Me.ctxtReportRunTime.Text = "Hora Reporte:"
        '
        'ntxtReportRunTime
        '
        Me.ntxtReportRunTime.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtReportRunTime.Format = "{0:h:mm tt}"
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
        Me.ctxtReportPageNo.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!)
        Me.ctxtReportPageNo.LocationFloat = New DevExpress.Utils.PointFloat(499.6665!, 10.00001!)
        Me.ctxtReportPageNo.Name = "ctxtReportPageNo"
        Me.ctxtReportPageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportPageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportPageNo.StylePriority.UseBorderColor = False
        Me.ctxtReportPageNo.StylePriority.UseFont = False
        Me.ctxtReportPageNo.Text = "ctxtPagePageNo"
        '
        'ntxtReportPageno
        '
        Me.ntxtReportPageno.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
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
        Me.XrRptlbl3.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl3.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl3.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl3.LocationFloat = New DevExpress.Utils.PointFloat(245.5162!, 188.0416!)
        Me.XrRptlbl3.Name = "XrRptlbl3"
        Me.XrRptlbl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl3.SizeF = New System.Drawing.SizeF(51.08066!, 29.3401!)
        Me.XrRptlbl3.StyleName = "ControlStyleHeader"
        Me.XrRptlbl3.StylePriority.UseBorderColor = False
        Me.XrRptlbl3.StylePriority.UseBorders = False
        Me.XrRptlbl3.StylePriority.UseFont = False
        Me.XrRptlbl3.StylePriority.UseTextAlignment = False
        Me.XrRptlbl3.Text = "TIP/SERV"
        Me.XrRptlbl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl4
        '
        Me.XrRptlbl4.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl4.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl4.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl4.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl4.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl4.LocationFloat = New DevExpress.Utils.PointFloat(296.5969!, 188.0417!)
        Me.XrRptlbl4.Name = "XrRptlbl4"
        Me.XrRptlbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl4.SizeF = New System.Drawing.SizeF(56.06955!, 29.34006!)
        Me.XrRptlbl4.StyleName = "ControlStyleHeader"
        Me.XrRptlbl4.StylePriority.UseBorderColor = False
        Me.XrRptlbl4.StylePriority.UseBorders = False
        Me.XrRptlbl4.StylePriority.UseFont = False
        Me.XrRptlbl4.StylePriority.UseTextAlignment = False
        Me.XrRptlbl4.Text = "D.C."
        Me.XrRptlbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl5
        '
        Me.XrRptlbl5.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl5.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl5.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl5.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl5.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl5.LocationFloat = New DevExpress.Utils.PointFloat(352.6664!, 188.0419!)
        Me.XrRptlbl5.Name = "XrRptlbl5"
        Me.XrRptlbl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl5.SizeF = New System.Drawing.SizeF(50.66696!, 29.34006!)
        Me.XrRptlbl5.StyleName = "ControlStyleHeader"
        Me.XrRptlbl5.StylePriority.UseBorderColor = False
        Me.XrRptlbl5.StylePriority.UseBorders = False
        Me.XrRptlbl5.StylePriority.UseFont = False
        Me.XrRptlbl5.StylePriority.UseTextAlignment = False
        Me.XrRptlbl5.Text = "TIPO DE S"
        Me.XrRptlbl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl6
        '
        Me.XrRptlbl6.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl6.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl6.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl6.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl6.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl6.LocationFloat = New DevExpress.Utils.PointFloat(403.3334!, 188.0419!)
        Me.XrRptlbl6.Name = "XrRptlbl6"
        Me.XrRptlbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl6.SizeF = New System.Drawing.SizeF(59.34341!, 29.34006!)
        Me.XrRptlbl6.StyleName = "ControlStyleHeader"
        Me.XrRptlbl6.StylePriority.UseBorderColor = False
        Me.XrRptlbl6.StylePriority.UseBorders = False
        Me.XrRptlbl6.StylePriority.UseFont = False
        Me.XrRptlbl6.StylePriority.UseTextAlignment = False
        Me.XrRptlbl6.Text = "MONEDA"
        Me.XrRptlbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl8
        '
        Me.XrRptlbl8.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl8.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl8.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl8.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl8.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl8.LocationFloat = New DevExpress.Utils.PointFloat(522.6768!, 188.0419!)
        Me.XrRptlbl8.Name = "XrRptlbl8"
        Me.XrRptlbl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl8.SizeF = New System.Drawing.SizeF(56.56793!, 29.34012!)
        Me.XrRptlbl8.StyleName = "ControlStyleHeader"
        Me.XrRptlbl8.StylePriority.UseBorderColor = False
        Me.XrRptlbl8.StylePriority.UseBorders = False
        Me.XrRptlbl8.StylePriority.UseFont = False
        Me.XrRptlbl8.StylePriority.UseTextAlignment = False
        Me.XrRptlbl8.Text = "PUB UNIT"
        Me.XrRptlbl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl9
        '
        Me.XrRptlbl9.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl9.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl9.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl9.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl9.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl9.LocationFloat = New DevExpress.Utils.PointFloat(579.2447!, 188.0419!)
        Me.XrRptlbl9.Name = "XrRptlbl9"
        Me.XrRptlbl9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl9.SizeF = New System.Drawing.SizeF(52.33337!, 29.34006!)
        Me.XrRptlbl9.StyleName = "ControlStyleHeader"
        Me.XrRptlbl9.StylePriority.UseBorderColor = False
        Me.XrRptlbl9.StylePriority.UseBorders = False
        Me.XrRptlbl9.StylePriority.UseFont = False
        Me.XrRptlbl9.StylePriority.UseTextAlignment = False
        Me.XrRptlbl9.Text = "PUB CO"
        Me.XrRptlbl9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl10
        '
        Me.XrRptlbl10.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl10.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl10.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl10.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl10.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl10.LocationFloat = New DevExpress.Utils.PointFloat(631.5781!, 188.0419!)
        Me.XrRptlbl10.Name = "XrRptlbl10"
        Me.XrRptlbl10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl10.SizeF = New System.Drawing.SizeF(73.64105!, 29.34006!)
        Me.XrRptlbl10.StyleName = "ControlStyleHeader"
        Me.XrRptlbl10.StylePriority.UseBorderColor = False
        Me.XrRptlbl10.StylePriority.UseBorders = False
        Me.XrRptlbl10.StylePriority.UseFont = False
        Me.XrRptlbl10.StylePriority.UseTextAlignment = False
        Me.XrRptlbl10.Text = "TOT IMPO"
        Me.XrRptlbl10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl11
        '
        Me.XrRptlbl11.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl11.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl11.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl11.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl11.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl11.LocationFloat = New DevExpress.Utils.PointFloat(705.2191!, 188.0419!)
        Me.XrRptlbl11.Name = "XrRptlbl11"
        Me.XrRptlbl11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl11.SizeF = New System.Drawing.SizeF(58.25189!, 29.34006!)
        Me.XrRptlbl11.StyleName = "ControlStyleHeader"
        Me.XrRptlbl11.StylePriority.UseBorderColor = False
        Me.XrRptlbl11.StylePriority.UseBorders = False
        Me.XrRptlbl11.StylePriority.UseFont = False
        Me.XrRptlbl11.StylePriority.UseTextAlignment = False
        Me.XrRptlbl11.Text = "TOT MONE"
        Me.XrRptlbl11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl12
        '
        Me.XrRptlbl12.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl12.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl12.Borders = CType(1, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl12.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl12.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl12.LocationFloat = New DevExpress.Utils.PointFloat(763.471!, 188.0419!)
        Me.XrRptlbl12.Name = "XrRptlbl12"
        Me.XrRptlbl12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl12.SizeF = New System.Drawing.SizeF(68.50342!, 29.34006!)
        Me.XrRptlbl12.StyleName = "ControlStyleHeader"
        Me.XrRptlbl12.StylePriority.UseBorderColor = False
        Me.XrRptlbl12.StylePriority.UseBorders = False
        Me.XrRptlbl12.StylePriority.UseFont = False
        Me.XrRptlbl12.StylePriority.UseTextAlignment = False
        Me.XrRptlbl12.Text = "VALOR PAQ."
        Me.XrRptlbl12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'logoReportHeader
        '
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(924.0004!, 102.07!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrRptlbl13
        '
        Me.XrRptlbl13.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl13.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl13.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl13.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl13.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl13.LocationFloat = New DevExpress.Utils.PointFloat(831.9744!, 188.0348!)
        Me.XrRptlbl13.Name = "XrRptlbl13"
        Me.XrRptlbl13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl13.SizeF = New System.Drawing.SizeF(69.0!, 29.34013!)
        Me.XrRptlbl13.StyleName = "ControlStyleHeader"
        Me.XrRptlbl13.StylePriority.UseBorderColor = False
        Me.XrRptlbl13.StylePriority.UseBorders = False
        Me.XrRptlbl13.StylePriority.UseFont = False
        Me.XrRptlbl13.StylePriority.UseTextAlignment = False
        Me.XrRptlbl13.Text = "TOT S MO"
        Me.XrRptlbl13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel5.BorderColor = System.Drawing.Color.Black
        Me.XrLabel5.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(13.99976!, 217.3749!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(1106.476!, 9.166641!)
        Me.XrLabel5.StyleName = "ControlStyleFooter"
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseBorders = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UsePadding = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrRptlbl14
        '
        Me.XrRptlbl14.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl14.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl14.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl14.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl14.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl14.LocationFloat = New DevExpress.Utils.PointFloat(900.9744!, 188.0419!)
        Me.XrRptlbl14.Name = "XrRptlbl14"
        Me.XrRptlbl14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl14.SizeF = New System.Drawing.SizeF(73.1665!, 29.34013!)
        Me.XrRptlbl14.StyleName = "ControlStyleHeader"
        Me.XrRptlbl14.StylePriority.UseBorderColor = False
        Me.XrRptlbl14.StylePriority.UseBorders = False
        Me.XrRptlbl14.StylePriority.UseFont = False
        Me.XrRptlbl14.StylePriority.UseTextAlignment = False
        Me.XrRptlbl14.Text = "LABORATORIO"
        Me.XrRptlbl14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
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
        Me.ctxtTotal.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(13.99994!, 0.0!)
        Me.ctxtTotal.Name = "ctxtTotal"
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(1106.474!, 25.0!)
        Me.ctxtTotal.StyleName = "ControlStyleFooter"
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.StylePriority.UseTextAlignment = False
        Me.ctxtTotal.Text = "ctxtTotal"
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
        'RptUCCExport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.ReportHeader, Me.Detail, Me.PageHeader, Me.TopMarginBand1, Me.BottomMarginBand1, Me.ReportFooter, Me.PageFooter})
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.FormattingRule1})
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(6.0!, 10.0!, 8.0!, 8.0!)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ScriptsSource = Global.Microsoft.VisualBasic.Strings.ChrW(13) & Global.Microsoft.VisualBasic.Strings.ChrW(10) & "Private Sub ctxtPageHeader_BeforePrint(sender As Object, e As Drawing.Printing.Prin" &
    "tPageEventArgs)" & Global.Microsoft.VisualBasic.Strings.ChrW(13) & Global.Microsoft.VisualBasic.Strings.ChrW(10) & "    'Call iCount" & Global.Microsoft.VisualBasic.Strings.ChrW(13) & Global.Microsoft.VisualBasic.Strings.ChrW(10) & "End Sub" & Global.Microsoft.VisualBasic.Strings.ChrW(13) & Global.Microsoft.VisualBasic.Strings.ChrW(10) & ""
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.ControlStyleEven, Me.ControlStyleOdd, Me.ControlStyleHeader, Me.ControlStyleFooter})
        Me.Version = "20.2"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
