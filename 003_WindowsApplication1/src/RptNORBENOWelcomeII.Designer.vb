Partial Class RptNORBENOWelcomeII
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel77 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel76 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel75 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel74 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel72 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine16 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine15 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine14 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine12 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel70 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel34 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCClName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblMobileno = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTelNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblState = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTNAME1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine6 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblxidbibarnch = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine9 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine10 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine7 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.lblBranch = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel73 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel78 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel79 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel80 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel81 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel82 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader3 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader4 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.GroupHeader5 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader6 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLine11 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine5 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCOWNCODE = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCXUSERDEFINED = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCCLIENTCODE = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCNOMINEENAME = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTxnomineereg = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCEMAILADDRESS = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCMOBILENUMBER = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCRESNUMBER = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCBANKNAME = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTCBANKACCOUNTNUMBER = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLine13 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader7 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.GroupHeader8 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel43 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel40 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel61 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel60 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel64 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel65 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel62 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel63 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel69 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel68 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel67 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel66 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Font = New System.Drawing.Font("", 9.0!)
        Me.Detail.HeightF = 0!
        Me.Detail.Name = ""
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.StylePriority.UseFont = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.Font = New System.Drawing.Font("", 9.0!)
        Me.TopMargin.HeightF = 0!
        Me.TopMargin.Name = ""
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.StylePriority.UseFont = False
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Font = New System.Drawing.Font("", 9.0!)
        Me.BottomMargin.HeightF = 0!
        Me.BottomMargin.Name = ""
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.StylePriority.UseFont = False
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrLabel4, Me.XrLabel3, Me.XrLabel2, Me.XrLabel77, Me.XrLabel76, Me.XrLabel75, Me.XrLabel74, Me.XrLabel72, Me.XrLine16, Me.XrLine15, Me.XrLine14, Me.XrLine12, Me.XrLabel70, Me.XrLabel52, Me.XrLabel34, Me.XrLabel31, Me.XrLabel32, Me.XrLabel30, Me.XrLabel33, Me.XrLabel23, Me.XrLine6, Me.XrLine8, Me.lblxidbibarnch, Me.XrLabel25, Me.XrLabel26, Me.XrLabel27, Me.XrLine9, Me.XrLine10, Me.XrLabel24, Me.XrLabel28, Me.XrLine7, Me.XrLabel29, Me.XrLine3, Me.lblBranch, Me.XrLabel73, Me.XrLabel71})
        Me.GroupHeader1.Font = New System.Drawing.Font("", 9.0!)
        Me.GroupHeader1.HeightF = 512.8515!
        Me.GroupHeader1.Level = 1
        Me.GroupHeader1.Name = ""
        Me.GroupHeader1.StylePriority.UseFont = False
        '
        'XrLabel77
        '
        Me.XrLabel77.LocationFloat = New DevExpress.Utils.PointFloat(362.5558!, 154.5267!)
        Me.XrLabel77.Name = ""
        Me.XrLabel77.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel77.SizeF = New System.Drawing.SizeF(278.2776!, 17.0!)
        Me.XrLabel77.Text = ""
        '
        'XrLabel76
        '
        Me.XrLabel76.LocationFloat = New DevExpress.Utils.PointFloat(362.5558!, 126.5266!)
        Me.XrLabel76.Name = ""
        Me.XrLabel76.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel76.SizeF = New System.Drawing.SizeF(278.2776!, 17.0!)
        Me.XrLabel76.Text = ""
        '
        'XrLabel75
        '
        Me.XrLabel75.LocationFloat = New DevExpress.Utils.PointFloat(362.5558!, 103.5268!)
        Me.XrLabel75.Name = ""
        Me.XrLabel75.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel75.SizeF = New System.Drawing.SizeF(278.2776!, 17.0!)
        Me.XrLabel75.Text = ""
        '
        'XrLabel74
        '
        Me.XrLabel74.LocationFloat = New DevExpress.Utils.PointFloat(362.5558!, 78.5267!)
        Me.XrLabel74.Name = ""
        Me.XrLabel74.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel74.SizeF = New System.Drawing.SizeF(278.2776!, 17.0!)
        Me.XrLabel74.Text = ""
        '
        'XrLabel72
        '
        Me.XrLabel72.LocationFloat = New DevExpress.Utils.PointFloat(362.5558!, 55.86029!)
        Me.XrLabel72.Name = ""
        Me.XrLabel72.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel72.SizeF = New System.Drawing.SizeF(278.2776!, 17.0!)
        Me.XrLabel72.Text = ""
        '
        'XrLine16
        '
        Me.XrLine16.LocationFloat = New DevExpress.Utils.PointFloat(352.8891!, 122.5267!)
        Me.XrLine16.Name = ""
        Me.XrLine16.SizeF = New System.Drawing.SizeF(291.9445!, 2.0!)
        '
        'XrLine15
        '
        Me.XrLine15.LocationFloat = New DevExpress.Utils.PointFloat(352.889!, 74.86024!)
        Me.XrLine15.Name = ""
        Me.XrLine15.SizeF = New System.Drawing.SizeF(291.9445!, 2.0!)
        '
        'XrLine14
        '
        Me.XrLine14.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.XrLine14.LocationFloat = New DevExpress.Utils.PointFloat(646.8336!, 20.5268!)
        Me.XrLine14.Name = ""
        Me.XrLine14.SizeF = New System.Drawing.SizeF(2.0!, 152.9998!)
        '
        'XrLine12
        '
        Me.XrLine12.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.XrLine12.LocationFloat = New DevExpress.Utils.PointFloat(350.8892!, 23.52675!)
        Me.XrLine12.Name = ""
        Me.XrLine12.SizeF = New System.Drawing.SizeF(2.0!, 151.0!)
        '
        'XrLabel70
        '
        Me.XrLabel70.LocationFloat = New DevExpress.Utils.PointFloat(199.6668!, 27.52677!)
        Me.XrLabel70.Name = ""
        Me.XrLabel70.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel70.SizeF = New System.Drawing.SizeF(151.2225!, 16.99994!)
        Me.XrLabel70.Text = ""
        '
        'XrLabel52
        '
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(6.666768!, 27.52677!)
        Me.XrLabel52.Name = ""
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(87.16662!, 16.99994!)
        Me.XrLabel52.Text = ""
        '
        'XrLabel34
        '
        Me.XrLabel34.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel34.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 296.6309!)
        Me.XrLabel34.Multiline = True
        Me.XrLabel34.Name = ""
        Me.XrLabel34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel34.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel34.StylePriority.UseFont = False
        Me.XrLabel34.Text = ""
        '
        'XrLabel31
        '
        Me.XrLabel31.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 233.8029!)
        Me.XrLabel31.Multiline = True
        Me.XrLabel31.Name = ""
        Me.XrLabel31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel31.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel31.StylePriority.UseFont = False
        Me.XrLabel31.Text = ""
        '
        'XrLabel32
        '
        Me.XrLabel32.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel32.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 254.7459!)
        Me.XrLabel32.Multiline = True
        Me.XrLabel32.Name = ""
        Me.XrLabel32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel32.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel32.StylePriority.UseFont = False
        Me.XrLabel32.Text = ""
        '
        'XrLabel30
        '
        Me.XrLabel30.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel30.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 212.8599!)
        Me.XrLabel30.Multiline = True
        Me.XrLabel30.Name = ""
        Me.XrLabel30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel30.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel30.StylePriority.UseFont = False
        Me.XrLabel30.Text = ""
        '
        'XrLabel33
        '
        Me.XrLabel33.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 275.6879!)
        Me.XrLabel33.Multiline = True
        Me.XrLabel33.Name = ""
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.Text = ""
        '
        'lblCClName
        '
        Me.lblCClName.Font = New System.Drawing.Font("", 9.0!)
        Me.lblCClName.LocationFloat = New DevExpress.Utils.PointFloat(41.66667!, 183.0001!)
        Me.lblCClName.Name = ""
        Me.lblCClName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCClName.SizeF = New System.Drawing.SizeF(260.8333!, 19.66667!)
        Me.lblCClName.StylePriority.UseFont = False
        Me.lblCClName.Text = ""
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0!, 183.0001!)
        Me.XrLabel1.Name = ""
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(41.66667!, 19.66667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = ""
        '
        'lblMobileno
        '
        Me.lblMobileno.Font = New System.Drawing.Font("", 9.0!)
        Me.lblMobileno.LocationFloat = New DevExpress.Utils.PointFloat(0!, 163.3334!)
        Me.lblMobileno.Name = ""
        Me.lblMobileno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMobileno.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblMobileno.StylePriority.UseFont = False
        Me.lblMobileno.Text = ""
        '
        'lblTelNo
        '
        Me.lblTelNo.Font = New System.Drawing.Font("", 9.0!)
        Me.lblTelNo.LocationFloat = New DevExpress.Utils.PointFloat(0!, 143.0209!)
        Me.lblTelNo.Name = ""
        Me.lblTelNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTelNo.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblTelNo.StylePriority.UseFont = False
        Me.lblTelNo.Text = ""
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("", 9.0!)
        Me.lblState.LocationFloat = New DevExpress.Utils.PointFloat(0!, 122.7084!)
        Me.lblState.Name = ""
        Me.lblState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblState.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblState.StylePriority.UseFont = False
        Me.lblState.Text = ""
        '
        'lblCCLIENTADDRESS1
        '
        Me.lblCCLIENTADDRESS1.Font = New System.Drawing.Font("", 9.0!)
        Me.lblCCLIENTADDRESS1.LocationFloat = New DevExpress.Utils.PointFloat(0!, 41.45833!)
        Me.lblCCLIENTADDRESS1.Name = ""
        Me.lblCCLIENTADDRESS1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS1.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblCCLIENTADDRESS1.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS1.Text = ""
        '
        'lblCCLIENTADDRESS3
        '
        Me.lblCCLIENTADDRESS3.Font = New System.Drawing.Font("", 9.0!)
        Me.lblCCLIENTADDRESS3.LocationFloat = New DevExpress.Utils.PointFloat(0!, 82.08334!)
        Me.lblCCLIENTADDRESS3.Name = ""
        Me.lblCCLIENTADDRESS3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS3.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblCCLIENTADDRESS3.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS3.Text = ""
        '
        'lblCCLIENTADDRESS2
        '
        Me.lblCCLIENTADDRESS2.Font = New System.Drawing.Font("", 9.0!)
        Me.lblCCLIENTADDRESS2.LocationFloat = New DevExpress.Utils.PointFloat(0!, 61.77083!)
        Me.lblCCLIENTADDRESS2.Name = ""
        Me.lblCCLIENTADDRESS2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS2.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblCCLIENTADDRESS2.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS2.Text = ""
        '
        'lblPin
        '
        Me.lblPin.Font = New System.Drawing.Font("", 9.0!)
        Me.lblPin.LocationFloat = New DevExpress.Utils.PointFloat(0!, 102.3959!)
        Me.lblPin.Name = ""
        Me.lblPin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPin.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblPin.StylePriority.UseFont = False
        Me.lblPin.Text = ""
        '
        'lblCCLIENTNAME1
        '
        Me.lblCCLIENTNAME1.Font = New System.Drawing.Font("", 9.0!)
        Me.lblCCLIENTNAME1.LocationFloat = New DevExpress.Utils.PointFloat(0!, 21.14583!)
        Me.lblCCLIENTNAME1.Name = ""
        Me.lblCCLIENTNAME1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTNAME1.SizeF = New System.Drawing.SizeF(302.5!, 19.66667!)
        Me.lblCCLIENTNAME1.StylePriority.UseFont = False
        Me.lblCCLIENTNAME1.Text = ""
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("", 9.0!)
        Me.XrPageInfo1.Format = ""
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0.8333333!)
        Me.XrPageInfo1.Name = ""
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(66.66666!, 19.66667!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        '
        'XrLabel23
        '
        Me.XrLabel23.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel23.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.XrLabel23.Multiline = True
        Me.XrLabel23.Name = ""
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel23.StylePriority.UseFont = False
        Me.XrLabel23.Text = ""
        '
        'XrLine6
        '
        Me.XrLine6.LocationFloat = New DevExpress.Utils.PointFloat(0!, 21.5268!)
        Me.XrLine6.Name = ""
        Me.XrLine6.SizeF = New System.Drawing.SizeF(650.0!, 2.0!)
        '
        'XrLine8
        '
        Me.XrLine8.LocationFloat = New DevExpress.Utils.PointFloat(0!, 146.5267!)
        Me.XrLine8.Name = ""
        Me.XrLine8.SizeF = New System.Drawing.SizeF(648.0001!, 4.500061!)
        '
        'lblxidbibarnch
        '
        Me.lblxidbibarnch.LocationFloat = New DevExpress.Utils.PointFloat(93.83339!, 27.52677!)
        Me.lblxidbibarnch.Name = ""
        Me.lblxidbibarnch.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblxidbibarnch.SizeF = New System.Drawing.SizeF(105.8333!, 17.0!)
        '
        'XrLabel25
        '
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(6.666768!, 63.86021!)
        Me.XrLabel25.Name = ""
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(129.1667!, 17.0!)
        Me.XrLabel25.Text = ""
        '
        'XrLabel26
        '
        Me.XrLabel26.LocationFloat = New DevExpress.Utils.PointFloat(6.666768!, 113.5268!)
        Me.XrLabel26.Name = ""
        Me.XrLabel26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel26.SizeF = New System.Drawing.SizeF(119.4998!, 17.0!)
        Me.XrLabel26.Text = ""
        '
        'XrLabel27
        '
        Me.XrLabel27.LocationFloat = New DevExpress.Utils.PointFloat(6.666768!, 153.5266!)
        Me.XrLabel27.Name = ""
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.SizeF = New System.Drawing.SizeF(129.1667!, 17.0!)
        Me.XrLabel27.Text = ""
        '
        'XrLine9
        '
        Me.XrLine9.LocationFloat = New DevExpress.Utils.PointFloat(0!, 97.52671!)
        Me.XrLine9.Name = ""
        Me.XrLine9.SizeF = New System.Drawing.SizeF(647.0559!, 4.499878!)
        '
        'XrLine10
        '
        Me.XrLine10.LocationFloat = New DevExpress.Utils.PointFloat(0!, 47.52688!)
        Me.XrLine10.Name = ""
        Me.XrLine10.SizeF = New System.Drawing.SizeF(648.0001!, 4.499939!)
        '
        'XrLabel24
        '
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(136.0!, 63.86021!)
        Me.XrLabel24.Name = ""
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(212.889!, 16.99994!)
        Me.XrLabel24.Text = ""
        '
        'XrLabel28
        '
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(136.0!, 113.5269!)
        Me.XrLabel28.Name = ""
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(212.889!, 16.99994!)
        Me.XrLabel28.Text = ""
        '
        'XrLine7
        '
        Me.XrLine7.LocationFloat = New DevExpress.Utils.PointFloat(0!, 174.5268!)
        Me.XrLine7.Name = ""
        Me.XrLine7.SizeF = New System.Drawing.SizeF(650.0001!, 2.0!)
        '
        'XrLabel29
        '
        Me.XrLabel29.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel29.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 184.5268!)
        Me.XrLabel29.Multiline = True
        Me.XrLabel29.Name = ""
        Me.XrLabel29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel29.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.Text = ""
        '
        'XrLine3
        '
        Me.XrLine3.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0!, 23.52663!)
        Me.XrLine3.Name = ""
        Me.XrLine3.SizeF = New System.Drawing.SizeF(2.0!, 151.0!)
        '
        'lblBranch
        '
        Me.lblBranch.LocationFloat = New DevExpress.Utils.PointFloat(413.0559!, 27.52677!)
        Me.lblBranch.Name = ""
        Me.lblBranch.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBranch.SizeF = New System.Drawing.SizeF(105.8333!, 17.0!)
        '
        'XrLabel73
        '
        Me.XrLabel73.LocationFloat = New DevExpress.Utils.PointFloat(362.5558!, 27.52677!)
        Me.XrLabel73.Name = ""
        Me.XrLabel73.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel73.SizeF = New System.Drawing.SizeF(50.49994!, 16.99994!)
        Me.XrLabel73.Text = ""
        '
        'XrLabel71
        '
        Me.XrLabel71.LocationFloat = New DevExpress.Utils.PointFloat(518.8892!, 27.52677!)
        Me.XrLabel71.Name = ""
        Me.XrLabel71.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel71.SizeF = New System.Drawing.SizeF(121.9443!, 16.99994!)
        Me.XrLabel71.Text = ""
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel81, Me.XrLabel82, Me.XrLabel80, Me.XrLabel78, Me.XrLabel79})
        Me.GroupHeader2.Level = 6
        Me.GroupHeader2.Name = ""
        '
        'XrLabel78
        '
        Me.XrLabel78.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel78.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 0!)
        Me.XrLabel78.Name = ""
        Me.XrLabel78.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel78.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel78.StylePriority.UseFont = False
        Me.XrLabel78.Text = ""
        '
        'XrLabel79
        '
        Me.XrLabel79.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel79.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 19.66667!)
        Me.XrLabel79.Name = ""
        Me.XrLabel79.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel79.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel79.StylePriority.UseFont = False
        Me.XrLabel79.Text = ""
        '
        'XrLabel80
        '
        Me.XrLabel80.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel80.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 39.33334!)
        Me.XrLabel80.Name = ""
        Me.XrLabel80.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel80.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel80.StylePriority.UseFont = False
        Me.XrLabel80.Text = ""
        '
        'XrLabel81
        '
        Me.XrLabel81.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel81.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 59.00001!)
        Me.XrLabel81.Name = ""
        Me.XrLabel81.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel81.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel81.StylePriority.UseFont = False
        Me.XrLabel81.Text = ""
        '
        'XrLabel82
        '
        Me.XrLabel82.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel82.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 78.66668!)
        Me.XrLabel82.Name = ""
        Me.XrLabel82.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel82.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel82.StylePriority.UseFont = False
        Me.XrLabel82.Text = ""
        '
        'GroupHeader3
        '
        Me.GroupHeader3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel8, Me.XrLabel7, Me.XrLabel9, Me.XrLabel11, Me.XrLabel10})
        Me.GroupHeader3.HeightF = 98.33336!
        Me.GroupHeader3.Level = 5
        Me.GroupHeader3.Name = ""
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(0.0001398722!, 78.66669!)
        Me.XrLabel11.Name = ""
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = ""
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0001398722!, 59.00002!)
        Me.XrLabel10.Name = ""
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = ""
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(0.0001398722!, 39.33334!)
        Me.XrLabel9.Name = ""
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = ""
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(0.0001398722!, 19.66667!)
        Me.XrLabel8.Name = ""
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = ""
        '
        'XrLabel7
        '
        Me.XrLabel7.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(0.0001398722!, 0!)
        Me.XrLabel7.Name = ""
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.Text = ""
        '
        'GroupHeader4
        '
        Me.GroupHeader4.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel19, Me.XrLabel20, Me.XrLabel17, Me.XrLabel18})
        Me.GroupHeader4.HeightF = 80.16669!
        Me.GroupHeader4.Level = 3
        Me.GroupHeader4.Name = ""
        '
        'GroupHeader5
        '
        Me.GroupHeader5.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel22, Me.XrLabel21})
        Me.GroupHeader5.HeightF = 44.66667!
        Me.GroupHeader5.Level = 2
        Me.GroupHeader5.Name = ""
        '
        'XrLabel17
        '
        Me.XrLabel17.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(0!, 2.5!)
        Me.XrLabel17.Name = ""
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(650.0!, 18.66667!)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.Text = ""
        '
        'XrLabel18
        '
        Me.XrLabel18.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(0!, 22.16667!)
        Me.XrLabel18.Name = ""
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(650.0!, 18.66667!)
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.Text = ""
        '
        'XrLabel19
        '
        Me.XrLabel19.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(0!, 41.83334!)
        Me.XrLabel19.Name = ""
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(650.0!, 18.66667!)
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.Text = ""
        '
        'XrLabel20
        '
        Me.XrLabel20.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(0!, 61.50002!)
        Me.XrLabel20.Name = ""
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(650.0!, 18.66667!)
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.Text = ""
        '
        'XrLabel21
        '
        Me.XrLabel21.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.XrLabel21.Name = ""
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.Text = ""
        '
        'XrLabel22
        '
        Me.XrLabel22.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel22.LocationFloat = New DevExpress.Utils.PointFloat(0!, 25.0!)
        Me.XrLabel22.Multiline = True
        Me.XrLabel22.Name = ""
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel22.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.Text = ""
        '
        'GroupHeader6
        '
        Me.GroupHeader6.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel12, Me.XrTable1, Me.XrLine4, Me.XrLabel13, Me.XrLine2, Me.XrLine13, Me.XrLabel16, Me.XrLabel15, Me.XrLabel14, Me.XrLine11, Me.XrLine1, Me.XrLine5})
        Me.GroupHeader6.HeightF = 276.0!
        Me.GroupHeader6.Level = 4
        Me.GroupHeader6.Name = ""
        '
        'XrLine11
        '
        Me.XrLine11.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.XrLine11.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 20.5!)
        Me.XrLine11.Name = ""
        Me.XrLine11.SizeF = New System.Drawing.SizeF(2.0!, 253.0!)
        '
        'XrLabel16
        '
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(16.0!, 227.0!)
        Me.XrLabel16.Name = ""
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(129.1667!, 23.0!)
        Me.XrLabel16.Text = ""
        '
        'XrLabel15
        '
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(16.0!, 152.0!)
        Me.XrLabel15.Name = ""
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(129.1667!, 23.0!)
        Me.XrLabel15.Text = ""
        '
        'XrLabel14
        '
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(16.0!, 85.99999!)
        Me.XrLabel14.Name = ""
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(129.1667!, 23.0!)
        Me.XrLabel14.Text = ""
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(4.0!, 20.5!)
        Me.XrLine1.Name = ""
        Me.XrLine1.SizeF = New System.Drawing.SizeF(645.0!, 2.0!)
        '
        'XrLine5
        '
        Me.XrLine5.LocationFloat = New DevExpress.Utils.PointFloat(3.0!, 67.0!)
        Me.XrLine5.Name = ""
        Me.XrLine5.SizeF = New System.Drawing.SizeF(172.0!, 4.499969!)
        '
        'XrLine4
        '
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(3.0!, 123.5!)
        Me.XrLine4.Name = ""
        Me.XrLine4.SizeF = New System.Drawing.SizeF(172.0!, 4.499969!)
        '
        'XrTable1
        '
        Me.XrTable1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(175.0!, 23.0!)
        Me.XrTable1.Name = ""
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow10, Me.XrTableRow9, Me.XrTableRow8, Me.XrTableRow7, Me.XrTableRow6, Me.XrTableRow5, Me.XrTableRow4, Me.XrTableRow1, Me.XrTableRow2, Me.XrTableRow3})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(473.8333!, 250.0!)
        Me.XrTable1.StylePriority.UseBorders = False
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell29, Me.XrTCOWNCODE})
        Me.XrTableRow10.Name = ""
        Me.XrTableRow10.Weight = 1.0R
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Name = ""
        Me.XrTableCell29.StylePriority.UseTextAlignment = False
        Me.XrTableCell29.Text = ""
        Me.XrTableCell29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell29.Weight = 1.1136125633187457R
        '
        'XrTCOWNCODE
        '
        Me.XrTCOWNCODE.Name = ""
        Me.XrTCOWNCODE.StylePriority.UseTextAlignment = False
        Me.XrTCOWNCODE.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCOWNCODE.Weight = 1.8863874366812543R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell26, Me.XrTCXUSERDEFINED})
        Me.XrTableRow9.Name = ""
        Me.XrTableRow9.Weight = 1.0R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Name = ""
        Me.XrTableCell26.StylePriority.UseTextAlignment = False
        Me.XrTableCell26.Text = ""
        Me.XrTableCell26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell26.Weight = 1.1136125935340133R
        '
        'XrTCXUSERDEFINED
        '
        Me.XrTCXUSERDEFINED.Name = ""
        Me.XrTCXUSERDEFINED.Weight = 1.8863874064659867R
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell23, Me.XrTCCLIENTCODE})
        Me.XrTableRow8.Name = ""
        Me.XrTableRow8.Weight = 1.0R
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Name = ""
        Me.XrTableCell23.StylePriority.UseTextAlignment = False
        Me.XrTableCell23.Text = ""
        Me.XrTableCell23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell23.Weight = 1.1136131731855023R
        '
        'XrTCCLIENTCODE
        '
        Me.XrTCCLIENTCODE.Name = ""
        Me.XrTCCLIENTCODE.StylePriority.UseTextAlignment = False
        Me.XrTCCLIENTCODE.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCCLIENTCODE.Weight = 1.8863868268144977R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell20, Me.XrTCNOMINEENAME})
        Me.XrTableRow7.Name = ""
        Me.XrTableRow7.Weight = 1.0R
        '
        'XrTableCell20
        '
        Me.XrTableCell20.Name = ""
        Me.XrTableCell20.StylePriority.UseTextAlignment = False
        Me.XrTableCell20.Text = ""
        Me.XrTableCell20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell20.Weight = 1.1136131731855023R
        '
        'XrTCNOMINEENAME
        '
        Me.XrTCNOMINEENAME.Name = ""
        Me.XrTCNOMINEENAME.StylePriority.UseTextAlignment = False
        Me.XrTCNOMINEENAME.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCNOMINEENAME.Weight = 1.8863868268144977R
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell17, Me.XrTxnomineereg})
        Me.XrTableRow6.Name = ""
        Me.XrTableRow6.Weight = 1.0R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Name = ""
        Me.XrTableCell17.StylePriority.UseTextAlignment = False
        Me.XrTableCell17.Text = ""
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell17.Weight = 1.1136135596198287R
        '
        'XrTxnomineereg
        '
        Me.XrTxnomineereg.ForeColor = System.Drawing.Color.Black
        Me.XrTxnomineereg.Name = ""
        Me.XrTxnomineereg.StylePriority.UseForeColor = False
        Me.XrTxnomineereg.StylePriority.UseTextAlignment = False
        Me.XrTxnomineereg.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTxnomineereg.Weight = 1.8863864403801713R
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell14, Me.XrTCEMAILADDRESS})
        Me.XrTableRow5.Name = ""
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Name = ""
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        Me.XrTableCell14.Text = ""
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell14.Weight = 1.1136137528369916R
        '
        'XrTCEMAILADDRESS
        '
        Me.XrTCEMAILADDRESS.Name = ""
        Me.XrTCEMAILADDRESS.StylePriority.UseTextAlignment = False
        Me.XrTCEMAILADDRESS.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCEMAILADDRESS.Weight = 1.8863862471630084R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11, Me.XrTCMOBILENUMBER})
        Me.XrTableRow4.Name = ""
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Name = ""
        Me.XrTableCell11.StylePriority.UseTextAlignment = False
        Me.XrTableCell11.Text = ""
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell11.Weight = 1.1136141392713177R
        '
        'XrTCMOBILENUMBER
        '
        Me.XrTCMOBILENUMBER.Name = ""
        Me.XrTCMOBILENUMBER.StylePriority.UseTextAlignment = False
        Me.XrTCMOBILENUMBER.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCMOBILENUMBER.Weight = 1.8863858607286823R
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2, Me.XrTCRESNUMBER})
        Me.XrTableRow1.Name = ""
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Name = ""
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.Text = ""
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell2.Weight = 1.1136145257056436R
        '
        'XrTCRESNUMBER
        '
        Me.XrTCRESNUMBER.Name = ""
        Me.XrTCRESNUMBER.StylePriority.UseTextAlignment = False
        Me.XrTCRESNUMBER.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCRESNUMBER.Weight = 1.8863854742943564R
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell5, Me.XrTCBANKNAME})
        Me.XrTableRow2.Name = ""
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Name = ""
        Me.XrTableCell5.StylePriority.UseTextAlignment = False
        Me.XrTableCell5.Text = ""
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell5.Weight = 1.1136147189228067R
        '
        'XrTCBANKNAME
        '
        Me.XrTCBANKNAME.Name = ""
        Me.XrTCBANKNAME.StylePriority.UseTextAlignment = False
        Me.XrTCBANKNAME.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCBANKNAME.Weight = 1.8863852810771933R
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell8, Me.XrTCBANKACCOUNTNUMBER})
        Me.XrTableRow3.Name = ""
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Name = ""
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.Text = ""
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell8.Weight = 1.1136147189228067R
        '
        'XrTCBANKACCOUNTNUMBER
        '
        Me.XrTCBANKACCOUNTNUMBER.Name = ""
        Me.XrTCBANKACCOUNTNUMBER.StylePriority.UseTextAlignment = False
        Me.XrTCBANKACCOUNTNUMBER.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.XrTCBANKACCOUNTNUMBER.Weight = 1.8863852810771933R
        '
        'XrLine13
        '
        Me.XrLine13.LocationFloat = New DevExpress.Utils.PointFloat(4.0!, 197.5!)
        Me.XrLine13.Name = ""
        Me.XrLine13.SizeF = New System.Drawing.SizeF(170.1667!, 4.499969!)
        '
        'XrLine2
        '
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(1.0!, 274.0!)
        Me.XrLine2.Name = ""
        Me.XrLine2.SizeF = New System.Drawing.SizeF(650.0!, 2.0!)
        '
        'XrLabel13
        '
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(16.0!, 30.99999!)
        Me.XrLabel13.Name = ""
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(129.1667!, 23.0!)
        Me.XrLabel13.Text = ""
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.XrLabel12.Name = ""
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(650.0!, 19.66667!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = ""
        '
        'GroupHeader7
        '
        Me.GroupHeader7.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCCLIENTADDRESS1, Me.lblCCLIENTNAME1, Me.lblPin, Me.lblCCLIENTADDRESS2, Me.lblCCLIENTADDRESS3, Me.XrPageInfo1, Me.lblState, Me.lblTelNo, Me.lblMobileno, Me.XrLabel1, Me.lblCClName})
        Me.GroupHeader7.HeightF = 202.6667!
        Me.GroupHeader7.Level = 7
        Me.GroupHeader7.Name = ""
        Me.GroupHeader7.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        '
        'GroupHeader8
        '
        Me.GroupHeader8.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel58, Me.XrLabel56, Me.XrLabel60, Me.XrLabel61, Me.XrLabel41, Me.XrLabel49, Me.XrLabel37, Me.XrLabel36, Me.XrLabel64, Me.XrLabel67, Me.XrLabel68, Me.XrLabel51, Me.XrLabel66, Me.XrLabel62, Me.XrLabel65, Me.XrLabel69, Me.XrLabel63, Me.XrLabel50, Me.XrLabel53, Me.XrLabel55, Me.XrLabel54, Me.XrLabel48, Me.XrLabel39, Me.XrLabel57, Me.XrLabel38, Me.XrLabel45, Me.XrLabel43, Me.XrLabel59, Me.XrLabel46, Me.XrLabel40, Me.XrLabel47, Me.XrLabel35, Me.XrLabel42, Me.XrLabel44})
        Me.GroupHeader8.HeightF = 668.7891!
        Me.GroupHeader8.Name = ""
        Me.GroupHeader8.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBandExceptFirstEntry
        Me.GroupHeader8.RepeatEveryPage = True
        '
        'XrLabel39
        '
        Me.XrLabel39.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel39.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 78.66668!)
        Me.XrLabel39.Multiline = True
        Me.XrLabel39.Name = ""
        Me.XrLabel39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel39.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel39.StylePriority.UseFont = False
        Me.XrLabel39.Text = ""
        '
        'XrLabel48
        '
        Me.XrLabel48.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel48.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 255.7891!)
        Me.XrLabel48.Multiline = True
        Me.XrLabel48.Name = ""
        Me.XrLabel48.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel48.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel48.StylePriority.UseFont = False
        Me.XrLabel48.StylePriority.UseTextAlignment = False
        Me.XrLabel48.Text = ""
        Me.XrLabel48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel38
        '
        Me.XrLabel38.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel38.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 59.00001!)
        Me.XrLabel38.Multiline = True
        Me.XrLabel38.Name = ""
        Me.XrLabel38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel38.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel38.StylePriority.UseFont = False
        Me.XrLabel38.Text = ""
        '
        'XrLabel57
        '
        Me.XrLabel57.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel57.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 393.4557!)
        Me.XrLabel57.Multiline = True
        Me.XrLabel57.Name = ""
        Me.XrLabel57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel57.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.Text = ""
        '
        'XrLabel53
        '
        Me.XrLabel53.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel53.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 314.7891!)
        Me.XrLabel53.Multiline = True
        Me.XrLabel53.Name = ""
        Me.XrLabel53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel53.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel53.Text = ""
        Me.XrLabel53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel50
        '
        Me.XrLabel50.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 275.4558!)
        Me.XrLabel50.Multiline = True
        Me.XrLabel50.Name = ""
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        Me.XrLabel50.Text = ""
        Me.XrLabel50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel54
        '
        Me.XrLabel54.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 334.4557!)
        Me.XrLabel54.Multiline = True
        Me.XrLabel54.Name = ""
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.Text = ""
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel55
        '
        Me.XrLabel55.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 354.1224!)
        Me.XrLabel55.Multiline = True
        Me.XrLabel55.Name = ""
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = ""
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel45
        '
        Me.XrLabel45.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel45.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 196.6667!)
        Me.XrLabel45.Multiline = True
        Me.XrLabel45.Name = ""
        Me.XrLabel45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel45.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel45.StylePriority.UseFont = False
        Me.XrLabel45.Text = ""
        '
        'XrLabel35
        '
        Me.XrLabel35.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel35.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 0!)
        Me.XrLabel35.Multiline = True
        Me.XrLabel35.Name = ""
        Me.XrLabel35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel35.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel35.StylePriority.UseFont = False
        Me.XrLabel35.StylePriority.UseTextAlignment = False
        Me.XrLabel35.Text = ""
        Me.XrLabel35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel47
        '
        Me.XrLabel47.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel47.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 236.1224!)
        Me.XrLabel47.Multiline = True
        Me.XrLabel47.Name = ""
        Me.XrLabel47.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel47.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel47.StylePriority.UseFont = False
        Me.XrLabel47.StylePriority.UseTextAlignment = False
        Me.XrLabel47.Text = ""
        Me.XrLabel47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel44
        '
        Me.XrLabel44.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 177.0!)
        Me.XrLabel44.Multiline = True
        Me.XrLabel44.Name = ""
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.Text = ""
        '
        'XrLabel42
        '
        Me.XrLabel42.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 137.6667!)
        Me.XrLabel42.Multiline = True
        Me.XrLabel42.Name = ""
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel42.StylePriority.UseFont = False
        Me.XrLabel42.Text = ""
        '
        'XrLabel59
        '
        Me.XrLabel59.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel59.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 413.1224!)
        Me.XrLabel59.Multiline = True
        Me.XrLabel59.Name = ""
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.Text = ""
        '
        'XrLabel43
        '
        Me.XrLabel43.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel43.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 157.3334!)
        Me.XrLabel43.Multiline = True
        Me.XrLabel43.Name = ""
        Me.XrLabel43.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel43.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel43.StylePriority.UseFont = False
        Me.XrLabel43.Text = ""
        '
        'XrLabel40
        '
        Me.XrLabel40.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel40.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 98.33335!)
        Me.XrLabel40.Multiline = True
        Me.XrLabel40.Name = ""
        Me.XrLabel40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel40.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel40.StylePriority.UseFont = False
        Me.XrLabel40.Text = ""
        '
        'XrLabel46
        '
        Me.XrLabel46.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel46.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 216.3334!)
        Me.XrLabel46.Multiline = True
        Me.XrLabel46.Name = ""
        Me.XrLabel46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel46.SizeF = New System.Drawing.SizeF(665.0!, 19.78906!)
        Me.XrLabel46.StylePriority.UseFont = False
        Me.XrLabel46.StylePriority.UseTextAlignment = False
        Me.XrLabel46.Text = ""
        Me.XrLabel46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrLabel46.WordWrap = False
        '
        'XrLabel49
        '
        Me.XrLabel49.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 295.1224!)
        Me.XrLabel49.Multiline = True
        Me.XrLabel49.Name = ""
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.Text = ""
        '
        'XrLabel41
        '
        Me.XrLabel41.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel41.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 118.0!)
        Me.XrLabel41.Multiline = True
        Me.XrLabel41.Name = ""
        Me.XrLabel41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel41.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel41.StylePriority.UseFont = False
        Me.XrLabel41.Text = ""
        '
        'XrLabel36
        '
        Me.XrLabel36.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel36.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 19.66667!)
        Me.XrLabel36.Multiline = True
        Me.XrLabel36.Name = ""
        Me.XrLabel36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel36.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel36.StylePriority.UseFont = False
        Me.XrLabel36.StylePriority.UseTextAlignment = False
        Me.XrLabel36.Text = ""
        Me.XrLabel36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel37
        '
        Me.XrLabel37.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel37.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 39.33334!)
        Me.XrLabel37.Multiline = True
        Me.XrLabel37.Name = ""
        Me.XrLabel37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel37.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel37.StylePriority.UseFont = False
        Me.XrLabel37.Text = ""
        '
        'XrLabel56
        '
        Me.XrLabel56.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 373.7891!)
        Me.XrLabel56.Multiline = True
        Me.XrLabel56.Name = ""
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.Text = ""
        '
        'XrLabel58
        '
        Me.XrLabel58.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel58.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 432.789!)
        Me.XrLabel58.Multiline = True
        Me.XrLabel58.Name = ""
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.Text = ""
        '
        'XrLabel61
        '
        Me.XrLabel61.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel61.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 452.4557!)
        Me.XrLabel61.Multiline = True
        Me.XrLabel61.Name = ""
        Me.XrLabel61.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel61.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel61.StylePriority.UseFont = False
        Me.XrLabel61.Text = ""
        '
        'XrLabel60
        '
        Me.XrLabel60.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel60.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 472.1223!)
        Me.XrLabel60.Multiline = True
        Me.XrLabel60.Name = ""
        Me.XrLabel60.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel60.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel60.StylePriority.UseFont = False
        Me.XrLabel60.Text = ""
        '
        'XrLabel64
        '
        Me.XrLabel64.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel64.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 491.789!)
        Me.XrLabel64.Multiline = True
        Me.XrLabel64.Name = ""
        Me.XrLabel64.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel64.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel64.StylePriority.UseFont = False
        Me.XrLabel64.Text = ""
        '
        'XrLabel65
        '
        Me.XrLabel65.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel65.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 511.4557!)
        Me.XrLabel65.Multiline = True
        Me.XrLabel65.Name = ""
        Me.XrLabel65.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel65.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel65.StylePriority.UseFont = False
        Me.XrLabel65.Text = ""
        '
        'XrLabel62
        '
        Me.XrLabel62.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel62.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 531.1223!)
        Me.XrLabel62.Multiline = True
        Me.XrLabel62.Name = ""
        Me.XrLabel62.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel62.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel62.StylePriority.UseFont = False
        Me.XrLabel62.Text = ""
        '
        'XrLabel63
        '
        Me.XrLabel63.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel63.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 550.789!)
        Me.XrLabel63.Multiline = True
        Me.XrLabel63.Name = ""
        Me.XrLabel63.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel63.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel63.StylePriority.UseFont = False
        Me.XrLabel63.Text = ""
        '
        'XrLabel69
        '
        Me.XrLabel69.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel69.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 570.4557!)
        Me.XrLabel69.Multiline = True
        Me.XrLabel69.Name = ""
        Me.XrLabel69.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel69.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel69.StylePriority.UseFont = False
        Me.XrLabel69.Text = ""
        '
        'XrLabel68
        '
        Me.XrLabel68.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel68.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 590.1224!)
        Me.XrLabel68.Multiline = True
        Me.XrLabel68.Name = ""
        Me.XrLabel68.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel68.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel68.StylePriority.UseFont = False
        Me.XrLabel68.Text = ""
        '
        'XrLabel67
        '
        Me.XrLabel67.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel67.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 609.7891!)
        Me.XrLabel67.Multiline = True
        Me.XrLabel67.Name = ""
        Me.XrLabel67.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel67.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel67.StylePriority.UseFont = False
        Me.XrLabel67.Text = ""
        '
        'XrLabel66
        '
        Me.XrLabel66.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel66.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 629.4557!)
        Me.XrLabel66.Multiline = True
        Me.XrLabel66.Name = ""
        Me.XrLabel66.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel66.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel66.StylePriority.UseFont = False
        Me.XrLabel66.Text = ""
        '
        'XrLabel51
        '
        Me.XrLabel51.Font = New System.Drawing.Font("", 8.0!)
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(4.000006!, 649.1224!)
        Me.XrLabel51.Multiline = True
        Me.XrLabel51.Name = ""
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.Text = ""
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0!, 316.2976!)
        Me.XrLabel2.Multiline = True
        Me.XrLabel2.Name = ""
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel2.StylePriority.UseFont = False
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0!, 335.9642!)
        Me.XrLabel3.Multiline = True
        Me.XrLabel3.Name = ""
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel3.StylePriority.UseFont = False
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0!, 468.1848!)
        Me.XrLabel4.Multiline = True
        Me.XrLabel4.Name = ""
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel4.StylePriority.UseFont = False
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New System.Drawing.Font("", 9.0!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0!, 493.1848!)
        Me.XrLabel5.Multiline = True
        Me.XrLabel5.Name = ""
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(665.0!, 19.66667!)
        Me.XrLabel5.StylePriority.UseFont = False
        '
        'RptNORBENOWelcomeII
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.GroupHeader2, Me.GroupHeader3, Me.GroupHeader4, Me.GroupHeader5, Me.GroupHeader6, Me.GroupHeader7, Me.GroupHeader8})
        Me.Margins = New System.Drawing.Printing.Margins(65, 0, 0, 0)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Version = ""
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel77 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel76 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel75 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel74 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel72 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine16 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine15 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine14 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine12 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel70 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel52 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel34 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel32 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCClName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblMobileno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTelNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTADDRESS1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTADDRESS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTADDRESS2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTNAME1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine6 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine8 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblxidbibarnch As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine9 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine10 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine7 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents lblBranch As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel73 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel71 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader2 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel78 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel79 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel80 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel81 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel82 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader3 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader4 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader5 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader6 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLine11 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell29 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCOWNCODE As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCXUSERDEFINED As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCCLIENTCODE As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCNOMINEENAME As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTxnomineereg As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCEMAILADDRESS As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCMOBILENUMBER As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCRESNUMBER As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCBANKNAME As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTCBANKACCOUNTNUMBER As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine13 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader7 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader8 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel39 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel48 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel57 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel53 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel50 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel54 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel45 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel35 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel47 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel44 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel42 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel59 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel43 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel40 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel46 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel49 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel41 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel36 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel56 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel58 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel61 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel60 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel64 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel65 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel62 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel63 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel69 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel68 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel67 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel66 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel51 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
End Class
