Imports DevExpress.XtraReports.UI

Partial Class rptModifyAddress
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptModifyAddress))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrlblfirmno = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblcomclno = New DevExpress.XtraReports.UI.XRLabel()
        Me.rchtxtFooter = New DevExpress.XtraReports.UI.XRRichText()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rchtxtmatter = New DevExpress.XtraReports.UI.XRRichText()
        Me.lblTerminalCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable9 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow55 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow21 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable8 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow54 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable7 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow34 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow36 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow37 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow38 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow39 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow40 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow41 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow42 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow43 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow44 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow45 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow46 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow47 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow48 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow49 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow50 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow51 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow52 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow53 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable6 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow33 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable5 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow22 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable11 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow57 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable10 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow56 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable12 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow58 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.xrlblcompanyadd3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow18 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow19 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow20 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow23 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlblcompanyadd2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblcompanyadd1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblCompanyHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrPTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrlblPTitleOld = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblPTitleNew = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow24 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellOldAdd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellNewAdd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow26 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellOldAdd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellNewAdd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow28 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellOldAdd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellNewAdd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow30 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellOldCity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellNewCity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow32 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellOldState = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellNewState = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow25 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellOldCountry = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellNewCountry = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable13 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrCTableRow27 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.lblCTitleold = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblCTitleNew = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow29 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellCOldAdd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellCNewAdd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow31 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellCOldAdd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellCNewAdd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow35 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellCOldAdd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellCNewAdd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow59 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellCOldCity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellCNewCity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow60 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellCOldState = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellCNewState = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow61 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tblcellCOldCountry = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tblcellCNewCountry = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.rchtxtFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rchtxtmatter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 0.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 1.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlblfirmno, Me.xrlblcomclno, Me.rchtxtFooter, Me.XrLabel1, Me.rchtxtmatter, Me.lblTerminalCode, Me.XrTable9, Me.XrLabel11, Me.XrTable4, Me.XrTable8, Me.XrTable7, Me.XrTable6, Me.XrTable3, Me.XrTable5, Me.XrTable11, Me.XrTable10, Me.XrTable12, Me.logoReportHeader, Me.xrlblcompanyadd3, Me.XrTable1, Me.xrlblcompanyadd2, Me.xrlblcompanyadd1, Me.xrlblCompanyHeader, Me.XrTable2, Me.XrTable13})
        Me.GroupHeader1.HeightF = 1027.084!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBandExceptFirstEntry
        '
        'xrlblfirmno
        '
        Me.xrlblfirmno.LocationFloat = New DevExpress.Utils.PointFloat(500.1251!, 53.37502!)
        Me.xrlblfirmno.Name = "xrlblfirmno"
        Me.xrlblfirmno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblfirmno.SizeF = New System.Drawing.SizeF(129.4306!, 28.125!)
        Me.xrlblfirmno.Visible = False
        '
        'xrlblcomclno
        '
        Me.xrlblcomclno.LocationFloat = New DevExpress.Utils.PointFloat(337.6251!, 53.37502!)
        Me.xrlblcomclno.Name = "xrlblcomclno"
        Me.xrlblcomclno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcomclno.SizeF = New System.Drawing.SizeF(129.4306!, 28.125!)
        Me.xrlblcomclno.Visible = False
        '
        'rchtxtFooter
        '
        Me.rchtxtFooter.CanShrink = True
        Me.rchtxtFooter.LocationFloat = New DevExpress.Utils.PointFloat(11.50054!, 983.75!)
        Me.rchtxtFooter.Name = "rchtxtFooter"
        Me.rchtxtFooter.SerializableRtfString = resources.GetString("rchtxtFooter.SerializableRtfString")
        Me.rchtxtFooter.SizeF = New System.Drawing.SizeF(704.4996!, 28.33331!)
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 540.4166!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "DEBIT ENTRY IN RESPECT OF CAPTIONED SHARE(S) TRANSFERRED TO ME / US"
        '
        'rchtxtmatter
        '
        Me.rchtxtmatter.CanShrink = True
        Me.rchtxtmatter.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 577.9166!)
        Me.rchtxtmatter.Name = "rchtxtmatter"
        Me.rchtxtmatter.SerializableRtfString = resources.GetString("rchtxtmatter.SerializableRtfString")
        Me.rchtxtmatter.SizeF = New System.Drawing.SizeF(704.4996!, 27.5!)
        '
        'lblTerminalCode
        '
        Me.lblTerminalCode.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblTerminalCode.LocationFloat = New DevExpress.Utils.PointFloat(500.125!, 114.1667!)
        Me.lblTerminalCode.Name = "lblTerminalCode"
        Me.lblTerminalCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTerminalCode.SizeF = New System.Drawing.SizeF(116.0002!, 19.66667!)
        Me.lblTerminalCode.StylePriority.UseFont = False
        Me.lblTerminalCode.Text = "lblTerminalCode"
        '
        'XrTable9
        '
        Me.XrTable9.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable9.LocationFloat = New DevExpress.Utils.PointFloat(425.125!, 170.8334!)
        Me.XrTable9.Name = "XrTable9"
        Me.XrTable9.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow55})
        Me.XrTable9.SizeF = New System.Drawing.SizeF(67.70831!, 19.16666!)
        Me.XrTable9.StylePriority.UseFont = False
        '
        'XrTableRow55
        '
        Me.XrTableRow55.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label21})
        Me.XrTableRow55.Name = "XrTableRow55"
        Me.XrTableRow55.Weight = 1.0R
        '
        'label21
        '
        Me.label21.Name = "label21"
        Me.label21.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label21.StylePriority.UsePadding = False
        Me.label21.Text = "label21"
        Me.label21.Weight = 3.0R
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(425.125!, 114.1667!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(40.0!, 19.66669!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "Date:"
        '
        'XrTable4
        '
        Me.XrTable4.LocationFloat = New DevExpress.Utils.PointFloat(500.1251!, 211.1666!)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow21})
        Me.XrTable4.SizeF = New System.Drawing.SizeF(296.8749!, 19.16667!)
        '
        'XrTableRow21
        '
        Me.XrTableRow21.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6})
        Me.XrTableRow21.Name = "XrTableRow21"
        Me.XrTableRow21.Weight = 1.0R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 3.0R
        '
        'XrTable8
        '
        Me.XrTable8.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable8.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 114.1667!)
        Me.XrTable8.Name = "XrTable8"
        Me.XrTable8.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow54})
        Me.XrTable8.SizeF = New System.Drawing.SizeF(74.16662!, 25.0!)
        Me.XrTable8.StylePriority.UseFont = False
        '
        'XrTableRow54
        '
        Me.XrTableRow54.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label1})
        Me.XrTableRow54.Name = "XrTableRow54"
        Me.XrTableRow54.Weight = 1.0R
        '
        'label1
        '
        Me.label1.Name = "label1"
        Me.label1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label1.StylePriority.UsePadding = False
        Me.label1.Text = "To,"
        Me.label1.Weight = 3.0R
        '
        'XrTable7
        '
        Me.XrTable7.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable7.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 151.6667!)
        Me.XrTable7.Name = "XrTable7"
        Me.XrTable7.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTable7.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow34, Me.XrTableRow36, Me.XrTableRow37, Me.XrTableRow38, Me.XrTableRow39, Me.XrTableRow40, Me.XrTableRow41, Me.XrTableRow42, Me.XrTableRow43, Me.XrTableRow44, Me.XrTableRow45, Me.XrTableRow46, Me.XrTableRow47, Me.XrTableRow48, Me.XrTableRow49, Me.XrTableRow50, Me.XrTableRow51, Me.XrTableRow52, Me.XrTableRow53})
        Me.XrTable7.SizeF = New System.Drawing.SizeF(74.16662!, 364.1665!)
        Me.XrTable7.StylePriority.UseFont = False
        Me.XrTable7.StylePriority.UsePadding = False
        '
        'XrTableRow34
        '
        Me.XrTableRow34.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label2})
        Me.XrTableRow34.Name = "XrTableRow34"
        Me.XrTableRow34.Weight = 1.0R
        '
        'label2
        '
        Me.label2.CanShrink = True
        Me.label2.Name = "label2"
        Me.label2.Text = "label2"
        Me.label2.Weight = 3.0R
        '
        'XrTableRow36
        '
        Me.XrTableRow36.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label3})
        Me.XrTableRow36.Name = "XrTableRow36"
        Me.XrTableRow36.Weight = 1.0R
        '
        'label3
        '
        Me.label3.CanShrink = True
        Me.label3.Name = "label3"
        Me.label3.Text = "label3"
        Me.label3.Weight = 3.0R
        '
        'XrTableRow37
        '
        Me.XrTableRow37.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label4})
        Me.XrTableRow37.Name = "XrTableRow37"
        Me.XrTableRow37.Weight = 1.0R
        '
        'label4
        '
        Me.label4.CanShrink = True
        Me.label4.Name = "label4"
        Me.label4.Text = "label4"
        Me.label4.Weight = 3.0R
        '
        'XrTableRow38
        '
        Me.XrTableRow38.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label5})
        Me.XrTableRow38.Name = "XrTableRow38"
        Me.XrTableRow38.Weight = 1.0R
        '
        'label5
        '
        Me.label5.CanShrink = True
        Me.label5.Name = "label5"
        Me.label5.Text = "label5"
        Me.label5.Weight = 3.0R
        '
        'XrTableRow39
        '
        Me.XrTableRow39.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label7})
        Me.XrTableRow39.Name = "XrTableRow39"
        Me.XrTableRow39.Weight = 1.0R
        '
        'label7
        '
        Me.label7.CanShrink = True
        Me.label7.Name = "label7"
        Me.label7.Text = "label7"
        Me.label7.Weight = 3.0R
        '
        'XrTableRow40
        '
        Me.XrTableRow40.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label8})
        Me.XrTableRow40.Name = "XrTableRow40"
        Me.XrTableRow40.Weight = 1.0R
        '
        'label8
        '
        Me.label8.CanShrink = True
        Me.label8.Name = "label8"
        Me.label8.Text = "label8"
        Me.label8.Weight = 3.0R
        '
        'XrTableRow41
        '
        Me.XrTableRow41.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label9})
        Me.XrTableRow41.Name = "XrTableRow41"
        Me.XrTableRow41.Weight = 1.0R
        '
        'label9
        '
        Me.label9.CanShrink = True
        Me.label9.Name = "label9"
        Me.label9.Text = "label9"
        Me.label9.Weight = 3.0R
        '
        'XrTableRow42
        '
        Me.XrTableRow42.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label10})
        Me.XrTableRow42.Name = "XrTableRow42"
        Me.XrTableRow42.Weight = 1.0R
        '
        'label10
        '
        Me.label10.CanShrink = True
        Me.label10.Name = "label10"
        Me.label10.Text = "label10"
        Me.label10.Weight = 3.0R
        '
        'XrTableRow43
        '
        Me.XrTableRow43.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label11})
        Me.XrTableRow43.Name = "XrTableRow43"
        Me.XrTableRow43.Weight = 1.0R
        '
        'label11
        '
        Me.label11.CanShrink = True
        Me.label11.Name = "label11"
        Me.label11.Text = "label11"
        Me.label11.Weight = 3.0R
        '
        'XrTableRow44
        '
        Me.XrTableRow44.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label12})
        Me.XrTableRow44.Name = "XrTableRow44"
        Me.XrTableRow44.Weight = 1.0R
        '
        'label12
        '
        Me.label12.CanShrink = True
        Me.label12.Name = "label12"
        Me.label12.Text = "label12"
        Me.label12.Weight = 3.0R
        '
        'XrTableRow45
        '
        Me.XrTableRow45.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label13})
        Me.XrTableRow45.Name = "XrTableRow45"
        Me.XrTableRow45.Weight = 1.0R
        '
        'label13
        '
        Me.label13.CanShrink = True
        Me.label13.Name = "label13"
        Me.label13.Text = "label13"
        Me.label13.Weight = 3.0R
        '
        'XrTableRow46
        '
        Me.XrTableRow46.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label14})
        Me.XrTableRow46.Name = "XrTableRow46"
        Me.XrTableRow46.Weight = 1.0R
        '
        'label14
        '
        Me.label14.CanShrink = True
        Me.label14.Name = "label14"
        Me.label14.Text = "label14"
        Me.label14.Weight = 3.0R
        '
        'XrTableRow47
        '
        Me.XrTableRow47.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label15})
        Me.XrTableRow47.Name = "XrTableRow47"
        Me.XrTableRow47.Weight = 1.0R
        '
        'label15
        '
        Me.label15.CanShrink = True
        Me.label15.Name = "label15"
        Me.label15.Text = "label15"
        Me.label15.Weight = 3.0R
        '
        'XrTableRow48
        '
        Me.XrTableRow48.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label16})
        Me.XrTableRow48.Name = "XrTableRow48"
        Me.XrTableRow48.Weight = 1.0R
        '
        'label16
        '
        Me.label16.CanShrink = True
        Me.label16.Name = "label16"
        Me.label16.Text = "label16"
        Me.label16.Weight = 3.0R
        '
        'XrTableRow49
        '
        Me.XrTableRow49.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label17})
        Me.XrTableRow49.Name = "XrTableRow49"
        Me.XrTableRow49.Weight = 1.0R
        '
        'label17
        '
        Me.label17.CanShrink = True
        Me.label17.Name = "label17"
        Me.label17.Text = "label17"
        Me.label17.Weight = 3.0R
        '
        'XrTableRow50
        '
        Me.XrTableRow50.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label18})
        Me.XrTableRow50.Name = "XrTableRow50"
        Me.XrTableRow50.Weight = 1.0R
        '
        'label18
        '
        Me.label18.CanShrink = True
        Me.label18.Name = "label18"
        Me.label18.Text = "label18"
        Me.label18.Weight = 3.0R
        '
        'XrTableRow51
        '
        Me.XrTableRow51.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label19})
        Me.XrTableRow51.Name = "XrTableRow51"
        Me.XrTableRow51.Weight = 1.0R
        '
        'label19
        '
        Me.label19.CanShrink = True
        Me.label19.Name = "label19"
        Me.label19.Text = "label19"
        Me.label19.Weight = 3.0R
        '
        'XrTableRow52
        '
        Me.XrTableRow52.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label20})
        Me.XrTableRow52.Name = "XrTableRow52"
        Me.XrTableRow52.Weight = 1.0R
        '
        'label20
        '
        Me.label20.CanShrink = True
        Me.label20.Name = "label20"
        Me.label20.Text = "label20"
        Me.label20.Weight = 3.0R
        '
        'XrTableRow53
        '
        Me.XrTableRow53.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label23})
        Me.XrTableRow53.Name = "XrTableRow53"
        Me.XrTableRow53.Weight = 1.0R
        '
        'label23
        '
        Me.label23.CanShrink = True
        Me.label23.Name = "label23"
        Me.label23.Text = "label23"
        Me.label23.Weight = 3.0R
        '
        'XrTable6
        '
        Me.XrTable6.LocationFloat = New DevExpress.Utils.PointFloat(500.125!, 190.0001!)
        Me.XrTable6.Name = "XrTable6"
        Me.XrTable6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow33})
        Me.XrTable6.SizeF = New System.Drawing.SizeF(296.875!, 19.16664!)
        '
        'XrTableRow33
        '
        Me.XrTableRow33.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell22})
        Me.XrTableRow33.Name = "XrTableRow33"
        Me.XrTableRow33.Weight = 1.0R
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.Text = "XrTableCell22"
        Me.XrTableCell22.Weight = 3.0R
        '
        'XrTable3
        '
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(85.0!, 116.1667!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(326.6667!, 24.99998!)
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 3.0R
        '
        'XrTable5
        '
        Me.XrTable5.LocationFloat = New DevExpress.Utils.PointFloat(500.125!, 170.8334!)
        Me.XrTable5.Name = "XrTable5"
        Me.XrTable5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow22})
        Me.XrTable5.SizeF = New System.Drawing.SizeF(296.875!, 19.16666!)
        '
        'XrTableRow22
        '
        Me.XrTableRow22.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell21})
        Me.XrTableRow22.Name = "XrTableRow22"
        Me.XrTableRow22.Weight = 1.0R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.Text = "XrTableCell21"
        Me.XrTableCell21.Weight = 3.0R
        '
        'XrTable11
        '
        Me.XrTable11.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable11.LocationFloat = New DevExpress.Utils.PointFloat(425.125!, 151.6667!)
        Me.XrTable11.Name = "XrTable11"
        Me.XrTable11.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow57})
        Me.XrTable11.SizeF = New System.Drawing.SizeF(67.70831!, 19.16666!)
        Me.XrTable11.StylePriority.UseFont = False
        '
        'XrTableRow57
        '
        Me.XrTableRow57.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label44})
        Me.XrTableRow57.Name = "XrTableRow57"
        Me.XrTableRow57.Weight = 1.0R
        '
        'label44
        '
        Me.label44.Name = "label44"
        Me.label44.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label44.StylePriority.UsePadding = False
        Me.label44.Text = "label44"
        Me.label44.Weight = 3.0R
        '
        'XrTable10
        '
        Me.XrTable10.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable10.LocationFloat = New DevExpress.Utils.PointFloat(425.125!, 190.0001!)
        Me.XrTable10.Name = "XrTable10"
        Me.XrTable10.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow56})
        Me.XrTable10.SizeF = New System.Drawing.SizeF(67.70831!, 19.1666!)
        Me.XrTable10.StylePriority.UseFont = False
        '
        'XrTableRow56
        '
        Me.XrTableRow56.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label22})
        Me.XrTableRow56.Name = "XrTableRow56"
        Me.XrTableRow56.Weight = 1.0R
        '
        'label22
        '
        Me.label22.Name = "label22"
        Me.label22.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label22.StylePriority.UsePadding = False
        Me.label22.Text = "label22"
        Me.label22.Weight = 3.0R
        '
        'XrTable12
        '
        Me.XrTable12.LocationFloat = New DevExpress.Utils.PointFloat(500.125!, 151.6667!)
        Me.XrTable12.Name = "XrTable12"
        Me.XrTable12.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow58})
        Me.XrTable12.SizeF = New System.Drawing.SizeF(296.875!, 19.16666!)
        '
        'XrTableRow58
        '
        Me.XrTableRow58.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell25})
        Me.XrTableRow58.Name = "XrTableRow58"
        Me.XrTableRow58.Weight = 1.0R
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Text = "XrTableCell25"
        Me.XrTableCell25.Weight = 3.0R
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(689.375!, 0.0!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'xrlblcompanyadd3
        '
        Me.xrlblcompanyadd3.Font = New DevExpress.Drawing.DXFont("Arial", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd3.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 81.50002!)
        Me.xrlblcompanyadd3.Name = "xrlblcompanyadd3"
        Me.xrlblcompanyadd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcompanyadd3.SizeF = New System.Drawing.SizeF(302.5!, 20.5!)
        Me.xrlblcompanyadd3.StylePriority.UseFont = False
        Me.xrlblcompanyadd3.Text = "xrlblcompanyadd3"
        '
        'XrTable1
        '
        Me.XrTable1.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(85.0!, 153.6667!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow4, Me.XrTableRow5, Me.XrTableRow7, Me.XrTableRow8, Me.XrTableRow9, Me.XrTableRow10, Me.XrTableRow11, Me.XrTableRow12, Me.XrTableRow13, Me.XrTableRow14, Me.XrTableRow15, Me.XrTableRow16, Me.XrTableRow17, Me.XrTableRow18, Me.XrTableRow19, Me.XrTableRow20, Me.XrTableRow23})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(326.6667!, 364.1665!)
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UsePadding = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanShrink = True
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 3.0R
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell3})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanShrink = True
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 3.0R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanShrink = True
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 3.0R
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell5})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.CanShrink = True
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 3.0R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 1.0R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.CanShrink = True
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 3.0R
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell8})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.CanShrink = True
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Text = "XrTableCell8"
        Me.XrTableCell8.Weight = 3.0R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 1.0R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.CanShrink = True
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Text = "XrTableCell9"
        Me.XrTableCell9.Weight = 3.0R
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell10})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 1.0R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.CanShrink = True
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 3.0R
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Weight = 1.0R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.CanShrink = True
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Text = "XrTableCell11"
        Me.XrTableCell11.Weight = 3.0R
        '
        'XrTableRow12
        '
        Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell12})
        Me.XrTableRow12.Name = "XrTableRow12"
        Me.XrTableRow12.Weight = 1.0R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.CanShrink = True
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Text = "XrTableCell12"
        Me.XrTableCell12.Weight = 3.0R
        '
        'XrTableRow13
        '
        Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell13})
        Me.XrTableRow13.Name = "XrTableRow13"
        Me.XrTableRow13.Weight = 1.0R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.CanShrink = True
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Text = "XrTableCell13"
        Me.XrTableCell13.Weight = 3.0R
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell14})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 1.0R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.CanShrink = True
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Text = "XrTableCell14"
        Me.XrTableCell14.Weight = 3.0R
        '
        'XrTableRow15
        '
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell15})
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Weight = 1.0R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.CanShrink = True
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Text = "XrTableCell15"
        Me.XrTableCell15.Weight = 3.0R
        '
        'XrTableRow16
        '
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16})
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Weight = 1.0R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.CanShrink = True
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Text = "XrTableCell16"
        Me.XrTableCell16.Weight = 3.0R
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell17})
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Weight = 1.0R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.CanShrink = True
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Text = "XrTableCell17"
        Me.XrTableCell17.Weight = 3.0R
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell18})
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Weight = 1.0R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.CanShrink = True
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Text = "XrTableCell18"
        Me.XrTableCell18.Weight = 3.0R
        '
        'XrTableRow19
        '
        Me.XrTableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell19})
        Me.XrTableRow19.Name = "XrTableRow19"
        Me.XrTableRow19.Weight = 1.0R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.CanShrink = True
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Text = "XrTableCell19"
        Me.XrTableCell19.Weight = 3.0R
        '
        'XrTableRow20
        '
        Me.XrTableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell20})
        Me.XrTableRow20.Name = "XrTableRow20"
        Me.XrTableRow20.Weight = 1.0R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.CanShrink = True
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Text = "XrTableCell20"
        Me.XrTableCell20.Weight = 3.0R
        '
        'XrTableRow23
        '
        Me.XrTableRow23.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell23})
        Me.XrTableRow23.Name = "XrTableRow23"
        Me.XrTableRow23.Weight = 1.0R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.CanShrink = True
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Text = "XrTableCell23"
        Me.XrTableCell23.Weight = 3.0R
        '
        'xrlblcompanyadd2
        '
        Me.xrlblcompanyadd2.Font = New DevExpress.Drawing.DXFont("Arial", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd2.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 64.50002!)
        Me.xrlblcompanyadd2.Name = "xrlblcompanyadd2"
        Me.xrlblcompanyadd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcompanyadd2.SizeF = New System.Drawing.SizeF(302.5!, 17.0!)
        Me.xrlblcompanyadd2.StylePriority.UseFont = False
        Me.xrlblcompanyadd2.Text = "xrlblcompanyadd2"
        '
        'xrlblcompanyadd1
        '
        Me.xrlblcompanyadd1.Font = New DevExpress.Drawing.DXFont("Arial", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd1.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 47.50001!)
        Me.xrlblcompanyadd1.Name = "xrlblcompanyadd1"
        Me.xrlblcompanyadd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcompanyadd1.SizeF = New System.Drawing.SizeF(302.5!, 17.0!)
        Me.xrlblcompanyadd1.StylePriority.UseFont = False
        Me.xrlblcompanyadd1.Text = "xrlblcompanyadd1"
        '
        'xrlblCompanyHeader
        '
        Me.xrlblCompanyHeader.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblCompanyHeader.ForeColor = System.Drawing.Color.Teal
        Me.xrlblCompanyHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 10.00001!)
        Me.xrlblCompanyHeader.Name = "xrlblCompanyHeader"
        Me.xrlblCompanyHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblCompanyHeader.SizeF = New System.Drawing.SizeF(626.3325!, 28.0!)
        Me.xrlblCompanyHeader.StylePriority.UseFont = False
        Me.xrlblCompanyHeader.StylePriority.UseForeColor = False
        Me.xrlblCompanyHeader.StylePriority.UseTextAlignment = False
        Me.xrlblCompanyHeader.Text = "POPULAR VEHICLES AND SERVICES LIMITED"
        Me.xrlblCompanyHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable2
        '
        Me.XrTable2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrTable2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable2.BorderWidth = 1.0!
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(11.50054!, 623.4166!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrPTableRow1, Me.XrTableRow24, Me.XrTableRow26, Me.XrTableRow28, Me.XrTableRow30, Me.XrTableRow32, Me.XrTableRow25})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(702.9991!, 157.0!)
        Me.XrTable2.StylePriority.UseBorderDashStyle = False
        Me.XrTable2.StylePriority.UseBorders = False
        Me.XrTable2.StylePriority.UseBorderWidth = False
        '
        'XrPTableRow1
        '
        Me.XrPTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrlblPTitleOld, Me.lblPTitleNew})
        Me.XrPTableRow1.Name = "XrPTableRow1"
        Me.XrPTableRow1.Weight = 1.0R
        '
        'xrlblPTitleOld
        '
        Me.xrlblPTitleOld.BackColor = System.Drawing.Color.Gainsboro
        Me.xrlblPTitleOld.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblPTitleOld.Name = "xrlblPTitleOld"
        Me.xrlblPTitleOld.StylePriority.UseBackColor = False
        Me.xrlblPTitleOld.StylePriority.UseFont = False
        Me.xrlblPTitleOld.StylePriority.UseTextAlignment = False
        Me.xrlblPTitleOld.Text = "xrlblPTitleOld"
        Me.xrlblPTitleOld.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.xrlblPTitleOld.Weight = 1.5592115367535002R
        '
        'lblPTitleNew
        '
        Me.lblPTitleNew.BackColor = System.Drawing.Color.Gainsboro
        Me.lblPTitleNew.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.lblPTitleNew.Name = "lblPTitleNew"
        Me.lblPTitleNew.StylePriority.UseBackColor = False
        Me.lblPTitleNew.StylePriority.UseFont = False
        Me.lblPTitleNew.StylePriority.UseTextAlignment = False
        Me.lblPTitleNew.Text = "lblPTitleNew"
        Me.lblPTitleNew.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblPTitleNew.Weight = 1.4407884632464998R
        '
        'XrTableRow24
        '
        Me.XrTableRow24.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellOldAdd1, Me.tblcellNewAdd1})
        Me.XrTableRow24.Name = "XrTableRow24"
        Me.XrTableRow24.Weight = 0.88R
        '
        'tblcellOldAdd1
        '
        Me.tblcellOldAdd1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellOldAdd1.Name = "tblcellOldAdd1"
        Me.tblcellOldAdd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellOldAdd1.StylePriority.UseBorders = False
        Me.tblcellOldAdd1.StylePriority.UsePadding = False
        Me.tblcellOldAdd1.StylePriority.UseTextAlignment = False
        Me.tblcellOldAdd1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellOldAdd1.Weight = 0.7914352126285056R
        '
        'tblcellNewAdd1
        '
        Me.tblcellNewAdd1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellNewAdd1.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellNewAdd1.Name = "tblcellNewAdd1"
        Me.tblcellNewAdd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellNewAdd1.StylePriority.UseBorders = False
        Me.tblcellNewAdd1.StylePriority.UseFont = False
        Me.tblcellNewAdd1.StylePriority.UsePadding = False
        Me.tblcellNewAdd1.StylePriority.UseTextAlignment = False
        Me.tblcellNewAdd1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellNewAdd1.Weight = 0.7313252435191535R
        '
        'XrTableRow26
        '
        Me.XrTableRow26.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellOldAdd2, Me.tblcellNewAdd2})
        Me.XrTableRow26.Name = "XrTableRow26"
        Me.XrTableRow26.Weight = 0.8799999999999999R
        '
        'tblcellOldAdd2
        '
        Me.tblcellOldAdd2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellOldAdd2.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellOldAdd2.Name = "tblcellOldAdd2"
        Me.tblcellOldAdd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellOldAdd2.StylePriority.UseBorders = False
        Me.tblcellOldAdd2.StylePriority.UseFont = False
        Me.tblcellOldAdd2.StylePriority.UsePadding = False
        Me.tblcellOldAdd2.StylePriority.UseTextAlignment = False
        Me.tblcellOldAdd2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellOldAdd2.Weight = 1.5592113848165694R
        '
        'tblcellNewAdd2
        '
        Me.tblcellNewAdd2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellNewAdd2.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellNewAdd2.Name = "tblcellNewAdd2"
        Me.tblcellNewAdd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellNewAdd2.StylePriority.UseBorders = False
        Me.tblcellNewAdd2.StylePriority.UseFont = False
        Me.tblcellNewAdd2.StylePriority.UsePadding = False
        Me.tblcellNewAdd2.StylePriority.UseTextAlignment = False
        Me.tblcellNewAdd2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellNewAdd2.Weight = 1.4407886151834308R
        '
        'XrTableRow28
        '
        Me.XrTableRow28.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellOldAdd3, Me.tblcellNewAdd3})
        Me.XrTableRow28.Name = "XrTableRow28"
        Me.XrTableRow28.Weight = 0.8799999999999999R
        '
        'tblcellOldAdd3
        '
        Me.tblcellOldAdd3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellOldAdd3.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellOldAdd3.Name = "tblcellOldAdd3"
        Me.tblcellOldAdd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellOldAdd3.StylePriority.UseBorders = False
        Me.tblcellOldAdd3.StylePriority.UseFont = False
        Me.tblcellOldAdd3.StylePriority.UsePadding = False
        Me.tblcellOldAdd3.StylePriority.UseTextAlignment = False
        Me.tblcellOldAdd3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellOldAdd3.Weight = 1.5592113848165692R
        '
        'tblcellNewAdd3
        '
        Me.tblcellNewAdd3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellNewAdd3.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellNewAdd3.Name = "tblcellNewAdd3"
        Me.tblcellNewAdd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellNewAdd3.StylePriority.UseBorders = False
        Me.tblcellNewAdd3.StylePriority.UseFont = False
        Me.tblcellNewAdd3.StylePriority.UsePadding = False
        Me.tblcellNewAdd3.StylePriority.UseTextAlignment = False
        Me.tblcellNewAdd3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellNewAdd3.Weight = 1.4407886151834308R
        '
        'XrTableRow30
        '
        Me.XrTableRow30.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellOldCity, Me.tblcellNewCity})
        Me.XrTableRow30.Name = "XrTableRow30"
        Me.XrTableRow30.Weight = 0.88R
        '
        'tblcellOldCity
        '
        Me.tblcellOldCity.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellOldCity.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellOldCity.Name = "tblcellOldCity"
        Me.tblcellOldCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellOldCity.StylePriority.UseBorders = False
        Me.tblcellOldCity.StylePriority.UseFont = False
        Me.tblcellOldCity.StylePriority.UsePadding = False
        Me.tblcellOldCity.StylePriority.UseTextAlignment = False
        Me.tblcellOldCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellOldCity.Weight = 1.559211254584914R
        '
        'tblcellNewCity
        '
        Me.tblcellNewCity.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellNewCity.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellNewCity.Name = "tblcellNewCity"
        Me.tblcellNewCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellNewCity.StylePriority.UseBorders = False
        Me.tblcellNewCity.StylePriority.UseFont = False
        Me.tblcellNewCity.StylePriority.UsePadding = False
        Me.tblcellNewCity.StylePriority.UseTextAlignment = False
        Me.tblcellNewCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellNewCity.Weight = 1.440788745415086R
        '
        'XrTableRow32
        '
        Me.XrTableRow32.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellOldState, Me.tblcellNewState})
        Me.XrTableRow32.Name = "XrTableRow32"
        Me.XrTableRow32.Weight = 0.8800000000000001R
        '
        'tblcellOldState
        '
        Me.tblcellOldState.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellOldState.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellOldState.Name = "tblcellOldState"
        Me.tblcellOldState.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellOldState.StylePriority.UseBorders = False
        Me.tblcellOldState.StylePriority.UseFont = False
        Me.tblcellOldState.StylePriority.UsePadding = False
        Me.tblcellOldState.StylePriority.UseTextAlignment = False
        Me.tblcellOldState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellOldState.Weight = 1.5592113848165694R
        '
        'tblcellNewState
        '
        Me.tblcellNewState.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellNewState.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellNewState.Name = "tblcellNewState"
        Me.tblcellNewState.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellNewState.StylePriority.UseBorders = False
        Me.tblcellNewState.StylePriority.UseFont = False
        Me.tblcellNewState.StylePriority.UsePadding = False
        Me.tblcellNewState.StylePriority.UseTextAlignment = False
        Me.tblcellNewState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellNewState.Weight = 1.4407886151834306R
        '
        'XrTableRow25
        '
        Me.XrTableRow25.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellOldCountry, Me.tblcellNewCountry})
        Me.XrTableRow25.Name = "XrTableRow25"
        Me.XrTableRow25.Weight = 0.88R
        '
        'tblcellOldCountry
        '
        Me.tblcellOldCountry.Borders = CType(((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or 0), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellOldCountry.CanShrink = True
        Me.tblcellOldCountry.Name = "tblcellOldCountry"
        Me.tblcellOldCountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellOldCountry.StylePriority.UseBorders = False
        Me.tblcellOldCountry.StylePriority.UsePadding = False
        Me.tblcellOldCountry.StylePriority.UseTextAlignment = False
        Me.tblcellOldCountry.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellOldCountry.Weight = 1.559211124353259R
        '
        'tblcellNewCountry
        '
        Me.tblcellNewCountry.Borders = CType(((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or 0), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellNewCountry.CanShrink = True
        Me.tblcellNewCountry.Name = "tblcellNewCountry"
        Me.tblcellNewCountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellNewCountry.StylePriority.UseBorders = False
        Me.tblcellNewCountry.StylePriority.UsePadding = False
        Me.tblcellNewCountry.StylePriority.UseTextAlignment = False
        Me.tblcellNewCountry.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellNewCountry.Weight = 1.440788875646741R
        '
        'XrTable13
        '
        Me.XrTable13.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrTable13.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTable13.BorderWidth = 1.0!
        Me.XrTable13.LocationFloat = New DevExpress.Utils.PointFloat(11.50054!, 801.5416!)
        Me.XrTable13.Name = "XrTable13"
        Me.XrTable13.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrCTableRow27, Me.XrTableRow29, Me.XrTableRow31, Me.XrTableRow35, Me.XrTableRow59, Me.XrTableRow60, Me.XrTableRow61})
        Me.XrTable13.SizeF = New System.Drawing.SizeF(702.9991!, 157.0!)
        Me.XrTable13.StylePriority.UseBorderDashStyle = False
        Me.XrTable13.StylePriority.UseBorders = False
        Me.XrTable13.StylePriority.UseBorderWidth = False
        '
        'XrCTableRow27
        '
        Me.XrCTableRow27.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.lblCTitleold, Me.lblCTitleNew})
        Me.XrCTableRow27.Name = "XrCTableRow27"
        Me.XrCTableRow27.Weight = 1.0R
        '
        'lblCTitleold
        '
        Me.lblCTitleold.BackColor = System.Drawing.Color.Gainsboro
        Me.lblCTitleold.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.lblCTitleold.Name = "lblCTitleold"
        Me.lblCTitleold.StylePriority.UseBackColor = False
        Me.lblCTitleold.StylePriority.UseFont = False
        Me.lblCTitleold.StylePriority.UseTextAlignment = False
        Me.lblCTitleold.Text = "xrlblPTitleOld"
        Me.lblCTitleold.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblCTitleold.Weight = 1.5592115367535002R
        '
        'lblCTitleNew
        '
        Me.lblCTitleNew.BackColor = System.Drawing.Color.Gainsboro
        Me.lblCTitleNew.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.lblCTitleNew.Name = "lblCTitleNew"
        Me.lblCTitleNew.StylePriority.UseBackColor = False
        Me.lblCTitleNew.StylePriority.UseFont = False
        Me.lblCTitleNew.StylePriority.UseTextAlignment = False
        Me.lblCTitleNew.Text = "lblPTitleNew"
        Me.lblCTitleNew.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.lblCTitleNew.Weight = 1.4407884632464998R
        '
        'XrTableRow29
        '
        Me.XrTableRow29.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellCOldAdd1, Me.tblcellCNewAdd1})
        Me.XrTableRow29.Name = "XrTableRow29"
        Me.XrTableRow29.Weight = 0.88R
        '
        'tblcellCOldAdd1
        '
        Me.tblcellCOldAdd1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCOldAdd1.Name = "tblcellCOldAdd1"
        Me.tblcellCOldAdd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCOldAdd1.StylePriority.UseBorders = False
        Me.tblcellCOldAdd1.StylePriority.UsePadding = False
        Me.tblcellCOldAdd1.StylePriority.UseTextAlignment = False
        Me.tblcellCOldAdd1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCOldAdd1.Weight = 0.7914352126285056R
        '
        'tblcellCNewAdd1
        '
        Me.tblcellCNewAdd1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCNewAdd1.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCNewAdd1.Name = "tblcellCNewAdd1"
        Me.tblcellCNewAdd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCNewAdd1.StylePriority.UseBorders = False
        Me.tblcellCNewAdd1.StylePriority.UseFont = False
        Me.tblcellCNewAdd1.StylePriority.UsePadding = False
        Me.tblcellCNewAdd1.StylePriority.UseTextAlignment = False
        Me.tblcellCNewAdd1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCNewAdd1.Weight = 0.7313252435191535R
        '
        'XrTableRow31
        '
        Me.XrTableRow31.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellCOldAdd2, Me.tblcellCNewAdd2})
        Me.XrTableRow31.Name = "XrTableRow31"
        Me.XrTableRow31.Weight = 0.8799999999999999R
        '
        'tblcellCOldAdd2
        '
        Me.tblcellCOldAdd2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCOldAdd2.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCOldAdd2.Name = "tblcellCOldAdd2"
        Me.tblcellCOldAdd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCOldAdd2.StylePriority.UseBorders = False
        Me.tblcellCOldAdd2.StylePriority.UseFont = False
        Me.tblcellCOldAdd2.StylePriority.UsePadding = False
        Me.tblcellCOldAdd2.StylePriority.UseTextAlignment = False
        Me.tblcellCOldAdd2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCOldAdd2.Weight = 1.5592113848165694R
        '
        'tblcellCNewAdd2
        '
        Me.tblcellCNewAdd2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCNewAdd2.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCNewAdd2.Name = "tblcellCNewAdd2"
        Me.tblcellCNewAdd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCNewAdd2.StylePriority.UseBorders = False
        Me.tblcellCNewAdd2.StylePriority.UseFont = False
        Me.tblcellCNewAdd2.StylePriority.UsePadding = False
        Me.tblcellCNewAdd2.StylePriority.UseTextAlignment = False
        Me.tblcellCNewAdd2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCNewAdd2.Weight = 1.4407886151834308R
        '
        'XrTableRow35
        '
        Me.XrTableRow35.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellCOldAdd3, Me.tblcellCNewAdd3})
        Me.XrTableRow35.Name = "XrTableRow35"
        Me.XrTableRow35.Weight = 0.8799999999999999R
        '
        'tblcellCOldAdd3
        '
        Me.tblcellCOldAdd3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCOldAdd3.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCOldAdd3.Name = "tblcellCOldAdd3"
        Me.tblcellCOldAdd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCOldAdd3.StylePriority.UseBorders = False
        Me.tblcellCOldAdd3.StylePriority.UseFont = False
        Me.tblcellCOldAdd3.StylePriority.UsePadding = False
        Me.tblcellCOldAdd3.StylePriority.UseTextAlignment = False
        Me.tblcellCOldAdd3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCOldAdd3.Weight = 1.5592113848165692R
        '
        'tblcellCNewAdd3
        '
        Me.tblcellCNewAdd3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCNewAdd3.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCNewAdd3.Name = "tblcellCNewAdd3"
        Me.tblcellCNewAdd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCNewAdd3.StylePriority.UseBorders = False
        Me.tblcellCNewAdd3.StylePriority.UseFont = False
        Me.tblcellCNewAdd3.StylePriority.UsePadding = False
        Me.tblcellCNewAdd3.StylePriority.UseTextAlignment = False
        Me.tblcellCNewAdd3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCNewAdd3.Weight = 1.4407886151834308R
        '
        'XrTableRow59
        '
        Me.XrTableRow59.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellCOldCity, Me.tblcellCNewCity})
        Me.XrTableRow59.Name = "XrTableRow59"
        Me.XrTableRow59.Weight = 0.88R
        '
        'tblcellCOldCity
        '
        Me.tblcellCOldCity.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCOldCity.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCOldCity.Name = "tblcellCOldCity"
        Me.tblcellCOldCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCOldCity.StylePriority.UseBorders = False
        Me.tblcellCOldCity.StylePriority.UseFont = False
        Me.tblcellCOldCity.StylePriority.UsePadding = False
        Me.tblcellCOldCity.StylePriority.UseTextAlignment = False
        Me.tblcellCOldCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCOldCity.Weight = 1.559211254584914R
        '
        'tblcellCNewCity
        '
        Me.tblcellCNewCity.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCNewCity.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCNewCity.Name = "tblcellCNewCity"
        Me.tblcellCNewCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCNewCity.StylePriority.UseBorders = False
        Me.tblcellCNewCity.StylePriority.UseFont = False
        Me.tblcellCNewCity.StylePriority.UsePadding = False
        Me.tblcellCNewCity.StylePriority.UseTextAlignment = False
        Me.tblcellCNewCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCNewCity.Weight = 1.440788745415086R
        '
        'XrTableRow60
        '
        Me.XrTableRow60.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellCOldState, Me.tblcellCNewState})
        Me.XrTableRow60.Name = "XrTableRow60"
        Me.XrTableRow60.Weight = 0.8800000000000001R
        '
        'tblcellCOldState
        '
        Me.tblcellCOldState.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCOldState.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCOldState.Name = "tblcellCOldState"
        Me.tblcellCOldState.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCOldState.StylePriority.UseBorders = False
        Me.tblcellCOldState.StylePriority.UseFont = False
        Me.tblcellCOldState.StylePriority.UsePadding = False
        Me.tblcellCOldState.StylePriority.UseTextAlignment = False
        Me.tblcellCOldState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCOldState.Weight = 1.5592113848165694R
        '
        'tblcellCNewState
        '
        Me.tblcellCNewState.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCNewState.Font = New DevExpress.Drawing.DXFont("Arial", 10.2!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellCNewState.Name = "tblcellCNewState"
        Me.tblcellCNewState.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCNewState.StylePriority.UseBorders = False
        Me.tblcellCNewState.StylePriority.UseFont = False
        Me.tblcellCNewState.StylePriority.UsePadding = False
        Me.tblcellCNewState.StylePriority.UseTextAlignment = False
        Me.tblcellCNewState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCNewState.Weight = 1.4407886151834306R
        '
        'XrTableRow61
        '
        Me.XrTableRow61.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellCOldCountry, Me.tblcellCNewCountry})
        Me.XrTableRow61.Name = "XrTableRow61"
        Me.XrTableRow61.Weight = 0.88R
        '
        'tblcellCOldCountry
        '
        Me.tblcellCOldCountry.Borders = CType(((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or 0), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCOldCountry.CanShrink = True
        Me.tblcellCOldCountry.Name = "tblcellCOldCountry"
        Me.tblcellCOldCountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCOldCountry.StylePriority.UseBorders = False
        Me.tblcellCOldCountry.StylePriority.UsePadding = False
        Me.tblcellCOldCountry.StylePriority.UseTextAlignment = False
        Me.tblcellCOldCountry.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCOldCountry.Weight = 1.559211124353259R
        '
        'tblcellCNewCountry
        '
        Me.tblcellCNewCountry.Borders = CType(((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or 0), DevExpress.XtraPrinting.BorderSide)
        Me.tblcellCNewCountry.CanShrink = True
        Me.tblcellCNewCountry.Name = "tblcellCNewCountry"
        Me.tblcellCNewCountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.tblcellCNewCountry.StylePriority.UseBorders = False
        Me.tblcellCNewCountry.StylePriority.UsePadding = False
        Me.tblcellCNewCountry.StylePriority.UseTextAlignment = False
        Me.tblcellCNewCountry.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.tblcellCNewCountry.Weight = 1.440788875646741R
        '
        'rptModifyAddress
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1})
        Me.Margins = New DevExpress.Drawing.DXMargins(35.0!, 8.0!, 0.0!, 1.0!)
        Me.Version = "13.1"
        CType(Me.rchtxtFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rchtxtmatter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
