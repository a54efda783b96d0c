Partial Class rptRENRIZALet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Microsoft Windows Form Designer
    'It can be modified using the Microsoft Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptRENRIZALet))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.rchtxtFooter = New DevExpress.XtraReports.UI.XRRichText()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rchtxtmatter = New DevExpress.XtraReports.UI.XRRichText()
        Me.XrTable11 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow57 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable10 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow56 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable5 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow22 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblcompanyadd3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable12 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow58 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrTable6 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow33 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblTerminalCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblfirmno = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblcomclno = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow21 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlblcompanyadd1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblcompanyadd2 = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.xrlblCompanyHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable9 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow55 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label21 = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.rchtxtFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rchtxtmatter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Name = resources.GetString("Detail.Name")
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 8.0!
        Me.TopMargin.Name = resources.GetString("TopMargin.Name")
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 10.0!
        Me.BottomMargin.Name = resources.GetString("BottomMargin.Name")
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rchtxtFooter, Me.XrLabel1, Me.rchtxtmatter, Me.XrTable11, Me.XrTable10, Me.XrTable3, Me.XrTable5, Me.XrLabel36, Me.xrlblcompanyadd3, Me.XrTable12, Me.logoReportHeader, Me.XrTable6, Me.lblTerminalCode, Me.xrlblfirmno, Me.xrlblcomclno, Me.XrTable8, Me.XrTable7, Me.XrLabel11, Me.XrTable4, Me.xrlblcompanyadd1, Me.xrlblcompanyadd2, Me.XrTable1, Me.xrlblCompanyHeader, Me.XrTable9})
        Me.GroupHeader1.HeightF = 699.1667!
        Me.GroupHeader1.Name = resources.GetString("GroupHeader1.Name")
        Me.GroupHeader1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        '
        'rchtxtFooter
        '
        Me.rchtxtFooter.CanShrink = True
        Me.rchtxtFooter.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 648.3333!)
        Me.rchtxtFooter.Name = resources.GetString("rchtxtFooter.Name")
        Me.rchtxtFooter.SerializableRtfString = resources.GetString("rchtxtFooter.SerializableRtfString")
        Me.rchtxtFooter.SizeF = New System.Drawing.SizeF(704.4996!, 28.33331!)
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Verdana", 8.0!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 562.5!)
        Me.XrLabel1.Name = resources.GetString("XrLabel1.Name")
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = resources.GetString("XrLabel1.Text")
        '
        'rchtxtmatter
        '
        Me.rchtxtmatter.CanShrink = True
        Me.rchtxtmatter.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 600.0!)
        Me.rchtxtmatter.Name = resources.GetString("rchtxtmatter.Name")
        Me.rchtxtmatter.SerializableRtfString = resources.GetString("rchtxtmatter.SerializableRtfString")
        Me.rchtxtmatter.SizeF = New System.Drawing.SizeF(704.4996!, 27.5!)
        '
        'XrTable11
        '
        Me.XrTable11.Font = New DevExpress.Drawing.DXFont("Verdana", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable11.LocationFloat = New DevExpress.Utils.PointFloat(425.5!, 172.5!)
        Me.XrTable11.Name = "XrTable11"
        Me.XrTable11.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow57})
        Me.XrTable11.SizeF = New System.Drawing.SizeF(68.04169!, 19.16666!)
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
        Me.XrTable10.Font = New DevExpress.Drawing.DXFont("Verdana", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable10.LocationFloat = New DevExpress.Utils.PointFloat(425.8334!, 210.8334!)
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
        'XrTable3
        '
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(85.0!, 137.0!)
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
        Me.XrTable5.LocationFloat = New DevExpress.Utils.PointFloat(500.8334!, 191.6667!)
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
        'XrLabel36
        '
        Me.XrLabel36.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel36.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 97.5!)
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel36.SizeF = New System.Drawing.SizeF(302.5!, 17.0!)
        Me.XrLabel36.StylePriority.UseFont = False
        Me.XrLabel36.Text = "xrlblcompanyadd2"
        '
        'xrlblcompanyadd3
        '
        Me.xrlblcompanyadd3.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd3.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 81.50002!)
        Me.xrlblcompanyadd3.Name = "xrlblcompanyadd3"
        Me.xrlblcompanyadd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcompanyadd3.SizeF = New System.Drawing.SizeF(302.5!, 15.99998!)
        Me.xrlblcompanyadd3.StylePriority.UseFont = False
        Me.xrlblcompanyadd3.Text = "xrlblcompanyadd3"
        '
        'XrTable12
        '
        Me.XrTable12.LocationFloat = New DevExpress.Utils.PointFloat(500.8333!, 172.5!)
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
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(712.5!, 8.499985!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrTable6
        '
        Me.XrTable6.LocationFloat = New DevExpress.Utils.PointFloat(500.8333!, 210.8334!)
        Me.XrTable6.Name = "XrTable6"
        Me.XrTable6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow33})
        Me.XrTable6.SizeF = New System.Drawing.SizeF(298.1668!, 19.16664!)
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
        'lblTerminalCode
        '
        Me.lblTerminalCode.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblTerminalCode.LocationFloat = New DevExpress.Utils.PointFloat(506.9019!, 135.0!)
        Me.lblTerminalCode.Name = "lblTerminalCode"
        Me.lblTerminalCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTerminalCode.SizeF = New System.Drawing.SizeF(116.0002!, 19.66667!)
        Me.lblTerminalCode.StylePriority.UseFont = False
        Me.lblTerminalCode.Text = "seperator"
        '
        'xrlblfirmno
        '
        Me.xrlblfirmno.LocationFloat = New DevExpress.Utils.PointFloat(506.9019!, 48.875!)
        Me.xrlblfirmno.Name = "xrlblfirmno"
        Me.xrlblfirmno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblfirmno.SizeF = New System.Drawing.SizeF(129.4306!, 28.125!)
        Me.xrlblfirmno.Visible = False
        '
        'xrlblcomclno
        '
        Me.xrlblcomclno.LocationFloat = New DevExpress.Utils.PointFloat(344.4019!, 48.875!)
        Me.xrlblcomclno.Name = "xrlblcomclno"
        Me.xrlblcomclno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcomclno.SizeF = New System.Drawing.SizeF(129.4306!, 28.125!)
        Me.xrlblcomclno.Visible = False
        '
        'XrTable8
        '
        Me.XrTable8.Font = New DevExpress.Drawing.DXFont("Verdana", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable8.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 135.0!)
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
        Me.XrTable7.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable7.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 172.5!)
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
        'XrLabel11
        '
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(425.5!, 135.0!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(40.0!, 19.66669!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "DATE :"
        '
        'XrTable4
        '
        Me.XrTable4.LocationFloat = New DevExpress.Utils.PointFloat(500.8333!, 232.0!)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow21})
        Me.XrTable4.SizeF = New System.Drawing.SizeF(299.1667!, 19.16667!)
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
        'xrlblcompanyadd1
        '
        Me.xrlblcompanyadd1.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd1.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 47.5!)
        Me.xrlblcompanyadd1.Name = "xrlblcompanyadd1"
        Me.xrlblcompanyadd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcompanyadd1.SizeF = New System.Drawing.SizeF(302.5!, 17.0!)
        Me.xrlblcompanyadd1.StylePriority.UseFont = False
        Me.xrlblcompanyadd1.Text = "xrlblcompanyadd2"
        '
        'xrlblcompanyadd2
        '
        Me.xrlblcompanyadd2.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd2.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 64.50002!)
        Me.xrlblcompanyadd2.Name = "xrlblcompanyadd2"
        Me.xrlblcompanyadd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcompanyadd2.SizeF = New System.Drawing.SizeF(302.5!, 17.0!)
        Me.xrlblcompanyadd2.StylePriority.UseFont = False
        Me.xrlblcompanyadd2.Text = "xrlblcompanyadd2"
        '
        'XrTable1
        '
        Me.XrTable1.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(85.0!, 174.5!)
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
        'xrlblCompanyHeader
        '
        Me.xrlblCompanyHeader.Font = New DevExpress.Drawing.DXFont("Verdana", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblCompanyHeader.ForeColor = System.Drawing.Color.Teal
        Me.xrlblCompanyHeader.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.0!)
        Me.xrlblCompanyHeader.Name = "xrlblCompanyHeader"
        Me.xrlblCompanyHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblCompanyHeader.SizeF = New System.Drawing.SizeF(626.3325!, 28.0!)
        Me.xrlblCompanyHeader.StylePriority.UseFont = False
        Me.xrlblCompanyHeader.StylePriority.UseForeColor = False
        Me.xrlblCompanyHeader.StylePriority.UseTextAlignment = False
        Me.xrlblCompanyHeader.Text = "SOLRODOR LAW"
        Me.xrlblCompanyHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable9
        '
        Me.XrTable9.Font = New DevExpress.Drawing.DXFont("Verdana", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable9.LocationFloat = New DevExpress.Utils.PointFloat(425.8334!, 191.6667!)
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
        'rptRENRIZALet
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1})
        Me.Margins = New DevExpress.Drawing.DXMargins(30.0!, 10.0!, 8.0!, 10.0!)
        Me.Version = resources.GetString("$this.Version")
        CType(Me.rchtxtFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rchtxtmatter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
