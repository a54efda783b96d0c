Partial Class ReportUtirptX
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the DevExpress Report Designer
    'It can be modified using the DevExpress Report Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.lblgardianfax = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel68 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianemail = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel63 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardiantelno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel65 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianrelation = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel77 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardiancountry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel75 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianpin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianstate = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianaddr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianadd2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianname = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardiancity = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel69 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblgardianaddr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel67 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineecountry = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineepin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblminordob = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineecity = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel61 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineestate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineeaddr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineeaddr2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineeaddr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineerel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomineename = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthpan = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthstate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel60 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthcountry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel62 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthpin = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthaddr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthname = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthaddr2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthcity = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblthaddr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshstate = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshpin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshcountry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshaddr2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshaddr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshaddr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshcity = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshholderpan = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblshholdernm = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblchqno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel43 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblchqamt = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblbankname = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbllinkmicrcode = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbllinkbankac = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbllinkbankname = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbleducation = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblincome = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbloccupation = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblemail = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblmobile = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblfax = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbloffno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lbltelno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblpercountry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblperpin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblpercity = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblperstate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblperaddr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblperaddr2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblperaddr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorrcountry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorrpin = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorrstate = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorrcity = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorraddr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorraddr2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblcorraddr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblactype = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblpan = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnationality = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblsex = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblfathername = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblbrdate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblmothernm = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblclcode = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblclname = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ntxtReportPageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportPageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtReportRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.GroupFooter2 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblclstatus = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Expanded = False
        Me.Detail.HeightF = 0.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblgardianfax
        '
        Me.lblgardianfax.LocationFloat = New DevExpress.Utils.PointFloat(309.9999!, 876.8336!)
        Me.lblgardianfax.Name = "lblgardianfax"
        Me.lblgardianfax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianfax.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel68
        '
        Me.XrLabel68.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel68.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel68.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel68.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 876.8335!)
        Me.XrLabel68.Name = "XrLabel68"
        Me.XrLabel68.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel68.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel68.StylePriority.UseBackColor = False
        Me.XrLabel68.StylePriority.UseBorderColor = False
        Me.XrLabel68.StylePriority.UseFont = False
        Me.XrLabel68.StylePriority.UseTextAlignment = False
        Me.XrLabel68.Text = "Email"
        Me.XrLabel68.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblgardianemail
        '
        Me.lblgardianemail.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 876.8335!)
        Me.lblgardianemail.Name = "lblgardianemail"
        Me.lblgardianemail.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianemail.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel63
        '
        Me.XrLabel63.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel63.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel63.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel63.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 876.8336!)
        Me.XrLabel63.Name = "XrLabel63"
        Me.XrLabel63.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel63.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel63.StylePriority.UseBackColor = False
        Me.XrLabel63.StylePriority.UseBorderColor = False
        Me.XrLabel63.StylePriority.UseFont = False
        Me.XrLabel63.StylePriority.UseTextAlignment = False
        Me.XrLabel63.Text = "Tel. Phone"
        Me.XrLabel63.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblgardiantelno
        '
        Me.lblgardiantelno.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 876.8336!)
        Me.lblgardiantelno.Name = "lblgardiantelno"
        Me.lblgardiantelno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardiantelno.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel65
        '
        Me.XrLabel65.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel65.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel65.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel65.LocationFloat = New DevExpress.Utils.PointFloat(247.5!, 876.8336!)
        Me.XrLabel65.Name = "XrLabel65"
        Me.XrLabel65.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel65.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel65.StylePriority.UseBackColor = False
        Me.XrLabel65.StylePriority.UseBorderColor = False
        Me.XrLabel65.StylePriority.UseFont = False
        Me.XrLabel65.StylePriority.UseTextAlignment = False
        Me.XrLabel65.Text = "Fax"
        Me.XrLabel65.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel71
        '
        Me.XrLabel71.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel71.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel71.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel71.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 779.1666!)
        Me.XrLabel71.Name = "XrLabel71"
        Me.XrLabel71.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel71.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel71.StylePriority.UseBackColor = False
        Me.XrLabel71.StylePriority.UseBorderColor = False
        Me.XrLabel71.StylePriority.UseFont = False
        Me.XrLabel71.StylePriority.UseTextAlignment = False
        Me.XrLabel71.Text = "Relation"
        Me.XrLabel71.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblgardianrelation
        '
        Me.lblgardianrelation.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 779.1666!)
        Me.lblgardianrelation.Name = "lblgardianrelation"
        Me.lblgardianrelation.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianrelation.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblgardianrelation.StylePriority.UseTextAlignment = False
        Me.lblgardianrelation.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel77
        '
        Me.XrLabel77.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel77.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel77.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel77.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 844.8335!)
        Me.XrLabel77.Name = "XrLabel77"
        Me.XrLabel77.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel77.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel77.StylePriority.UseBackColor = False
        Me.XrLabel77.StylePriority.UseBorderColor = False
        Me.XrLabel77.StylePriority.UseFont = False
        Me.XrLabel77.StylePriority.UseTextAlignment = False
        Me.XrLabel77.Text = "Country"
        Me.XrLabel77.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblgardiancountry
        '
        Me.lblgardiancountry.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 844.8335!)
        Me.lblgardiancountry.Name = "lblgardiancountry"
        Me.lblgardiancountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardiancountry.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        '
        'XrLabel75
        '
        Me.XrLabel75.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel75.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel75.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel75.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 827.1666!)
        Me.XrLabel75.Name = "XrLabel75"
        Me.XrLabel75.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel75.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel75.StylePriority.UseBackColor = False
        Me.XrLabel75.StylePriority.UseBorderColor = False
        Me.XrLabel75.StylePriority.UseFont = False
        Me.XrLabel75.StylePriority.UseTextAlignment = False
        Me.XrLabel75.Text = "Pin"
        Me.XrLabel75.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblgardianpin
        '
        Me.lblgardianpin.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 827.1666!)
        Me.lblgardianpin.Name = "lblgardianpin"
        Me.lblgardianpin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianpin.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblgardianpin.StylePriority.UseTextAlignment = False
        Me.lblgardianpin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblgardianstate
        '
        Me.lblgardianstate.LocationFloat = New DevExpress.Utils.PointFloat(78.83007!, 860.8336!)
        Me.lblgardianstate.Name = "lblgardianstate"
        Me.lblgardianstate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianstate.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblgardianaddr1
        '
        Me.lblgardianaddr1.CanShrink = True
        Me.lblgardianaddr1.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 795.1665!)
        Me.lblgardianaddr1.Name = "lblgardianaddr1"
        Me.lblgardianaddr1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianaddr1.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblgardianadd2
        '
        Me.lblgardianadd2.CanShrink = True
        Me.lblgardianadd2.LocationFloat = New DevExpress.Utils.PointFloat(78.83316!, 811.1665!)
        Me.lblgardianadd2.Name = "lblgardianadd2"
        Me.lblgardianadd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianadd2.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel55
        '
        Me.XrLabel55.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel55.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel55.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel55.ForeColor = System.Drawing.Color.Crimson
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 763.1666!)
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(128.83!, 16.0!)
        Me.XrLabel55.StylePriority.UseBackColor = False
        Me.XrLabel55.StylePriority.UseBorderColor = False
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseForeColor = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = "Guardian details"
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblgardianname
        '
        Me.lblgardianname.LocationFloat = New DevExpress.Utils.PointFloat(78.83316!, 779.1666!)
        Me.lblgardianname.Name = "lblgardianname"
        Me.lblgardianname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianname.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblgardiancity
        '
        Me.lblgardiancity.LocationFloat = New DevExpress.Utils.PointFloat(78.83007!, 844.8335!)
        Me.lblgardiancity.Name = "lblgardiancity"
        Me.lblgardiancity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardiancity.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel69
        '
        Me.XrLabel69.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel69.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel69.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel69.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 860.8336!)
        Me.XrLabel69.Name = "XrLabel69"
        Me.XrLabel69.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel69.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel69.StylePriority.UseBackColor = False
        Me.XrLabel69.StylePriority.UseBorderColor = False
        Me.XrLabel69.StylePriority.UseFont = False
        Me.XrLabel69.StylePriority.UseTextAlignment = False
        Me.XrLabel69.Text = "State"
        Me.XrLabel69.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblgardianaddr3
        '
        Me.lblgardianaddr3.LocationFloat = New DevExpress.Utils.PointFloat(78.83316!, 827.1666!)
        Me.lblgardianaddr3.Name = "lblgardianaddr3"
        Me.lblgardianaddr3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblgardianaddr3.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel67
        '
        Me.XrLabel67.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel67.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel67.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel67.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 844.8335!)
        Me.XrLabel67.Name = "XrLabel67"
        Me.XrLabel67.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel67.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel67.StylePriority.UseBackColor = False
        Me.XrLabel67.StylePriority.UseBorderColor = False
        Me.XrLabel67.StylePriority.UseFont = False
        Me.XrLabel67.StylePriority.UseTextAlignment = False
        Me.XrLabel67.Text = "City"
        Me.XrLabel67.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel59
        '
        Me.XrLabel59.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel59.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel59.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel59.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 747.1666!)
        Me.XrLabel59.Name = "XrLabel59"
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.SizeF = New System.Drawing.SizeF(68.83002!, 15.50008!)
        Me.XrLabel59.StylePriority.UseBackColor = False
        Me.XrLabel59.StylePriority.UseBorderColor = False
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.StylePriority.UseTextAlignment = False
        Me.XrLabel59.Text = "Country"
        Me.XrLabel59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblnomineecountry
        '
        Me.lblnomineecountry.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 747.1666!)
        Me.lblnomineecountry.Name = "lblnomineecountry"
        Me.lblnomineecountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineecountry.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        '
        'lblnomineepin
        '
        Me.lblnomineepin.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 731.1665!)
        Me.lblnomineepin.Name = "lblnomineepin"
        Me.lblnomineepin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineepin.SizeF = New System.Drawing.SizeF(155.83!, 15.50008!)
        Me.lblnomineepin.StylePriority.UseTextAlignment = False
        Me.lblnomineepin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblminordob
        '
        Me.lblminordob.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 683.1665!)
        Me.lblminordob.Name = "lblminordob"
        Me.lblminordob.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblminordob.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblminordob.StylePriority.UseTextAlignment = False
        Me.lblminordob.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel47
        '
        Me.XrLabel47.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel47.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel47.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel47.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 683.1665!)
        Me.XrLabel47.Name = "XrLabel47"
        Me.XrLabel47.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel47.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel47.StylePriority.UseBackColor = False
        Me.XrLabel47.StylePriority.UseBorderColor = False
        Me.XrLabel47.StylePriority.UseFont = False
        Me.XrLabel47.StylePriority.UseTextAlignment = False
        Me.XrLabel47.Text = "DOB"
        Me.XrLabel47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblnomineecity
        '
        Me.lblnomineecity.LocationFloat = New DevExpress.Utils.PointFloat(78.83316!, 731.1665!)
        Me.lblnomineecity.Name = "lblnomineecity"
        Me.lblnomineecity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineecity.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel61
        '
        Me.XrLabel61.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel61.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel61.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel61.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 747.1665!)
        Me.XrLabel61.Name = "XrLabel61"
        Me.XrLabel61.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel61.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel61.StylePriority.UseBackColor = False
        Me.XrLabel61.StylePriority.UseBorderColor = False
        Me.XrLabel61.StylePriority.UseFont = False
        Me.XrLabel61.Text = "State"
        '
        'lblnomineestate
        '
        Me.lblnomineestate.LocationFloat = New DevExpress.Utils.PointFloat(78.83316!, 747.1666!)
        Me.lblnomineestate.Name = "lblnomineestate"
        Me.lblnomineestate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineestate.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel57
        '
        Me.XrLabel57.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel57.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel57.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel57.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 731.1665!)
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel57.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel57.StylePriority.UseBackColor = False
        Me.XrLabel57.StylePriority.UseBorderColor = False
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.Text = "City"
        '
        'lblnomineeaddr1
        '
        Me.lblnomineeaddr1.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 683.1665!)
        Me.lblnomineeaddr1.Name = "lblnomineeaddr1"
        Me.lblnomineeaddr1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineeaddr1.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblnomineeaddr2
        '
        Me.lblnomineeaddr2.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 699.1665!)
        Me.lblnomineeaddr2.Name = "lblnomineeaddr2"
        Me.lblnomineeaddr2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineeaddr2.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblnomineeaddr3
        '
        Me.lblnomineeaddr3.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 715.1665!)
        Me.lblnomineeaddr3.Name = "lblnomineeaddr3"
        Me.lblnomineeaddr3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineeaddr3.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblnomineerel
        '
        Me.lblnomineerel.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 667.1665!)
        Me.lblnomineerel.Name = "lblnomineerel"
        Me.lblnomineerel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineerel.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblnomineerel.StylePriority.UseTextAlignment = False
        Me.lblnomineerel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel49
        '
        Me.XrLabel49.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel49.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel49.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 667.1665!)
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel49.StylePriority.UseBackColor = False
        Me.XrLabel49.StylePriority.UseBorderColor = False
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.StylePriority.UseTextAlignment = False
        Me.XrLabel49.Text = "Relation"
        Me.XrLabel49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblnomineename
        '
        Me.lblnomineename.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 667.1665!)
        Me.lblnomineename.Name = "lblnomineename"
        Me.lblnomineename.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomineename.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel46
        '
        Me.XrLabel46.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel46.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel46.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel46.ForeColor = System.Drawing.Color.Crimson
        Me.XrLabel46.LocationFloat = New DevExpress.Utils.PointFloat(9.999911!, 651.1665!)
        Me.XrLabel46.Name = "XrLabel46"
        Me.XrLabel46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel46.SizeF = New System.Drawing.SizeF(128.83!, 16.0!)
        Me.XrLabel46.StylePriority.UseBackColor = False
        Me.XrLabel46.StylePriority.UseBorderColor = False
        Me.XrLabel46.StylePriority.UseFont = False
        Me.XrLabel46.StylePriority.UseForeColor = False
        Me.XrLabel46.StylePriority.UseTextAlignment = False
        Me.XrLabel46.Text = "Nominee details"
        Me.XrLabel46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblthpan
        '
        Me.lblthpan.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 551.1666!)
        Me.lblthpan.Multiline = True
        Me.lblthpan.Name = "lblthpan"
        Me.lblthpan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthpan.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblthpan.Text = vbCrLf
        '
        'XrLabel58
        '
        Me.XrLabel58.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel58.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel58.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel58.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 551.1666!)
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.SizeF = New System.Drawing.SizeF(63.17!, 16.0!)
        Me.XrLabel58.StylePriority.UseBackColor = False
        Me.XrLabel58.StylePriority.UseBorderColor = False
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        Me.XrLabel58.Text = "Pan No"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
