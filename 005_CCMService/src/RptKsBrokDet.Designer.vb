Partial Class RptKsBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.grpOther = New DevExpress.XtraReports.UI.DetailBand()
        Me.LogoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.grpFnOFut = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.grpCash = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Xrlblcashintraday = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtBrokCashIntraday = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtBrokCashDelpercnt = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtBrokCashJobMinperOrd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtBrokCashDelMinbrokperOrd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel37 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDealerDelMinBrokperord = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDealerassDel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.grpCDS = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel217 = New DevExpress.XtraReports.UI.XRLabel()
        Me.grpMCX = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel293 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel308 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel484 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel483 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel482 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel481 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel489 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFirmname = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel488 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel487 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel486 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel485 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel490 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel492 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel493 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFirmaddress = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel491 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel495 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel494 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel496 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel497 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtlocationnew = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtadd2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtmobresno = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtadd1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtadd3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCarryBrokperLot = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCarryDelAstBrokPL = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutIntrBrokperLot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutExpiryBrokperLot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutIntraBrokperLot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutExpiryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutPercexpiry = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutExpDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutJobOpPosInt = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutDelAsCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCarryDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCarryMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutIntraMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCarrybrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutJobbrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel36 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutIntrDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutJobBrokRtHyd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutDelAsIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDealerassJobminshare = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDealerassJob = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDealerJobMinBrokperord = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashJobminshare = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDelminshare = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashDealerassDelminshare = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobMinBrokperShDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobBrokRtHyd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobMinBrokperOrdDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel62 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel63 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel64 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobbrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptCarrybrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobMinBrokperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptCarryMinBrokperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobMinBrokperOrd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptBadMinBrokperOrd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel71 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptBadMinBrokperOrdDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptCarryMinBrokperShDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptobOpPosInt = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel75 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel76 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel77 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptMinBrokperOrdExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptPercexpiry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel80 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptMinBrokperShExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobBrokperlotEx = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptJobBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptBadBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel86 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtOptBadBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutBadBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel88 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutBadBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCurJobBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCutFutJobBrokperlotEx = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutCurJobBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutExpiryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel94 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutPercexpiry = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutMinBrokperOrdExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel97 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel98 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel99 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutJobOpPosInt = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutDelAsCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutCarryDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel103 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutCarryMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutIntraMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFCarrybrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutJobbrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel110 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel111 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel112 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutIntrDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutJobBrokRtHyd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel115 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurFutDelAsIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel117 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobMinBrokperShDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel119 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobBrokRtHyd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobMinBrokperOrdDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel122 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel124 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobbrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptCarrybrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobMinBrokperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptCarryMinBrokperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobMinBrokperOrd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptBadMinBrokperOrd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel131 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptBadMinBrokperOrdDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptCarryMinBrokperShDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptobOpPosInt = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel135 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel136 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel137 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptMinBrokperOrdExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtcurOptPercExAssign = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel140 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptMinBrokperShExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobBrokperlotEx = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptJobBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptBadBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel146 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurOptBadBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptBadBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel179 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptBadBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptExAssiMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel185 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptPercexAssign = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptMinBrokperOrdExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel188 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel189 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel190 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobOpPosInt = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptDelAsCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptCarryDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel194 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptCarryMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptIntraMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOpCarrybrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobbrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel201 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel202 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel203 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobMinBrokperOrdDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobBrokRtHyd = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel206 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptDelAsIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutDelAsIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel149 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutJobBrokRtHyd = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutIntrDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel152 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel153 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel154 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutJobbrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutIntraMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutIntraMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutCarryMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel161 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutCarryDelAstMinbrokPS = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutDelAsCarryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutJobOpPosInt = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel165 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel166 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel167 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutMinBrokperOrdExe = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutPercexpiry = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel170 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutExpiryMinperSh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutJobBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutJobBrokperlotEx = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtFutComJobBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutBadBrokperlotDealAst = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel176 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFutBadBrokperlot = New DevExpress.XtraReports.UI.XRLabel()
        Me.grpCharges = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel351 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashGSTCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel349 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashStampDuty = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel347 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComSEBIturnover = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel345 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashSTT = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel343 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCash = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel339 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDeriCommodity = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerComSTT = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerComTranCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashTranCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComStampCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComGSTCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDeriCurrency = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerCurSTT = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurTranCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurSEBIturnover = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurStampCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCurGSTCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblderiEquity = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerSTT = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerTranCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerSEBIturnover = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerStampCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtDerGSTCharges = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCashSEBIturnover = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnote2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComFCarrybrokperc = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtComOptJobBrokperlotEx = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Xrlblnote = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TopMargin
        '
        Me.TopMargin.Name = "TopMargin"
        '
        'BottomMargin
        '
        Me.BottomMargin.Name = "BottomMargin"
        '
        'grpOther
        '
        Me.grpOther.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LogoReportHeader, Me.XrPageInfo1, Me.XrLabel3})
        Me.grpOther.Name = "grpOther"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel7, Me.XrLabel1, Me.XrLabel6})
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'grpFnOFut
        '
        Me.grpFnOFut.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel55})
        Me.grpFnOFut.Name = "grpFnOFut"
        '
        'grpCash
        '
        Me.grpCash.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel2, Me.XrLabel13, Me.XrLabel14, Me.Xrlblcashintraday, Me.ctxtBrokCashIntraday, Me.ctxtBrokCashDelpercnt, Me.ctxtBrokCashJobMinperOrd, Me.ctxtBrokCashDelMinbrokperOrd, Me.XrLabel37, Me.ctxtCashDealerDelMinBrokperord, Me.ctxtCashDealerassDel, Me.XrLabel25, Me.XrLabel28, Me.XrLabel46})
        Me.grpCash.Name = "grpCash"
        '
        'grpCDS
        '
        Me.grpCDS.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel217})
        Me.grpCDS.Name = "grpCDS"
        '
        'grpMCX
        '
        Me.grpMCX.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel293, Me.XrLabel308, Me.XrLabel484, Me.XrLabel483, Me.XrLabel482, Me.XrLabel481, Me.XrLabel489, Me.ctxtFirmname, Me.XrLabel488, Me.XrLabel487, Me.XrLabel486, Me.XrLabel485, Me.XrLabel490, Me.XrLabel492, Me.XrLabel493, Me.ctxtFirmaddress, Me.XrLabel491, Me.XrLabel495, Me.XrLabel494, Me.XrLabel496, Me.XrLabel497, Me.ctxtlocationnew, Me.ctxtadd2, Me.ctxtmobresno, Me.ctxtadd1, Me.ctxtadd3, Me.ctxtFutCarryBrokperLot, Me.XrLabel50, Me.ctxtFutCarryDelAstBrokPL, Me.ctxtFutIntrBrokperLot, Me.ctxtFutExpiryBrokperLot, Me.ctxtFutIntraBrokperLot, Me.ctxtFutExpiryMinperSh, Me.XrLabel45, Me.ctxtFutPercexpiry, Me.ctxtFutExpDelAstMinbrokPS, Me.XrLabel17, Me.XrLabel18, Me.XrLabel19, Me.ctxtFutJobOpPosInt, Me.ctxtFutDelAsCarryMinperSh, Me.ctxtFutCarryDelAstMinbrokPS, Me.XrLabel24, Me.ctxtFutCarryMinbrokPS, Me.ctxtFutIntraMinbrokPS, Me.ctxtFutCarryMinperSh, Me.ctxtFutIntraMinperSh, Me.ctxtFutCarrybrokperc, Me.ctxtFutJobbrokperc, Me.XrLabel36, Me.XrLabel38, Me.XrLabel39, Me.ctxtFutIntrDelAstMinbrokPS, Me.ctxtFutJobBrokRtHyd, Me.XrLabel42, Me.ctxtFutDelAsIntraMinperSh, Me.ctxtCashDealerassJobminshare, Me.XrLabel33, Me.XrLabel20, Me.ctxtCashDealerassJob, Me.ctxtCashDealerJobMinBrokperord, Me.ctxtCashJobminshare, Me.ctxtCashDelminshare, Me.ctxtCashDealerassDelminshare, Me.XrLabel56, Me.ctxtOptJobMinBrokperShDealAst, Me.XrLabel59, Me.ctxtOptJobBrokRtHyd, Me.ctxtOptJobMinBrokperOrdDealAst, Me.XrLabel62, Me.XrLabel63, Me.XrLabel64, Me.ctxtOptJobbrokperc, Me.ctxtOptCarrybrokperc, Me.ctxtOptJobMinBrokperSh, Me.ctxtOptCarryMinBrokperSh, Me.ctxtOptJobMinBrokperOrd, Me.ctxtOptBadMinBrokperOrd, Me.XrLabel71, Me.ctxtOptBadMinBrokperOrdDealAst, Me.ctxtOptCarryMinBrokperShDealAst, Me.ctxtOptobOpPosInt, Me.XrLabel75, Me.XrLabel76, Me.XrLabel77, Me.ctxtOptMinBrokperOrdExe, Me.ctxtOptPercexpiry, Me.XrLabel80, Me.ctxtOptMinBrokperShExe, Me.ctxtOptJobBrokperlotDealAst, Me.ctxtOptJobBrokperlotEx, Me.ctxtOptJobBrokperlot, Me.ctxtOptBadBrokperlotDealAst, Me.XrLabel86, Me.ctxtOptBadBrokperlot, Me.ctxtCurFutBadBrokperlot, Me.XrLabel88, Me.ctxtCurFutBadBrokperlotDealAst, Me.ctxtFutCurJobBrokperlot, Me.ctxtCutFutJobBrokperlotEx, Me.ctxtFutCurJobBrokperlotDealAst, Me.ctxtCurFutExpiryMinperSh, Me.XrLabel94, Me.ctxtCurFutPercexpiry, Me.ctxtCurFutMinBrokperOrdExe, Me.XrLabel97, Me.XrLabel98, Me.XrLabel99, Me.ctxtCurFutJobOpPosInt, Me.ctxtCurFutDelAsCarryMinperSh, Me.ctxtCurFutCarryDelAstMinbrokPS, Me.XrLabel103, Me.ctxtCurFutCarryMinbrokPS, Me.ctxtCurFutIntraMinbrokPS, Me.ctxtCurFutCarryMinperSh, Me.ctxtCurFutIntraMinperSh, Me.ctxtCurFCarrybrokperc, Me.ctxtCurFutJobbrokperc, Me.XrLabel110, Me.XrLabel111, Me.XrLabel112, Me.ctxtCurFutIntrDelAstMinbrokPS, Me.ctxtCurFutJobBrokRtHyd, Me.XrLabel115, Me.ctxtCurFutDelAsIntraMinperSh, Me.XrLabel117, Me.ctxtCurOptJobMinBrokperShDealAst, Me.XrLabel119, Me.ctxtCurOptJobBrokRtHyd, Me.ctxtCurOptJobMinBrokperOrdDealAst, Me.XrLabel122, Me.XrLabel123, Me.XrLabel124, Me.ctxtCurOptJobbrokperc, Me.ctxtCurOptCarrybrokperc, Me.ctxtCurOptJobMinBrokperSh, Me.ctxtCurOptCarryMinBrokperSh, Me.ctxtCurOptJobMinBrokperOrd, Me.ctxtCurOptBadMinBrokperOrd, Me.XrLabel131, Me.ctxtCurOptBadMinBrokperOrdDealAst, Me.ctxtCurOptCarryMinBrokperShDealAst, Me.ctxtCurOptobOpPosInt, Me.XrLabel135, Me.XrLabel136, Me.XrLabel137, Me.ctxtCurOptMinBrokperOrdExe, Me.ctxtcurOptPercExAssign, Me.XrLabel140, Me.ctxtCurOptMinBrokperShExe, Me.ctxtCurOptJobBrokperlotDealAst, Me.ctxtCurOptJobBrokperlotEx, Me.ctxtCurOptJobBrokperlot, Me.ctxtCurOptBadBrokperlotDealAst, Me.XrLabel146, Me.ctxtCurOptBadBrokperlot, Me.ctxtComOptBadBrokperlot, Me.XrLabel179, Me.ctxtComOptBadBrokperlotDealAst, Me.ctxtComOptJobBrokperlot, Me.ctxtComOptJobBrokperlotDealAst, Me.ctxtComOptExAssiMinperSh, Me.XrLabel185, Me.ctxtComOptPercexAssign, Me.ctxtComOptMinBrokperOrdExe, Me.XrLabel188, Me.XrLabel189, Me.XrLabel190, Me.ctxtComOptJobOpPosInt, Me.ctxtComOptDelAsCarryMinperSh, Me.ctxtComOptCarryDelAstMinbrokPS, Me.XrLabel194, Me.ctxtComOptCarryMinbrokPS, Me.ctxtComOptIntraMinbrokPS, Me.ctxtComOptCarryMinperSh, Me.ctxtComOptIntraMinperSh, Me.ctxtComOpCarrybrokperc, Me.ctxtComOptJobbrokperc, Me.XrLabel201, Me.XrLabel202, Me.XrLabel203, Me.ctxtComOptJobMinBrokperOrdDealAst, Me.ctxtComOptJobBrokRtHyd, Me.XrLabel206, Me.ctxtComOptDelAsIntraMinperSh, Me.ctxtComFutDelAsIntraMinperSh, Me.XrLabel149, Me.ctxtComFutJobBrokRtHyd, Me.ctxtComFutIntrDelAstMinbrokPS, Me.XrLabel152, Me.XrLabel153, Me.XrLabel154, Me.ctxtComFutJobbrokperc, Me.ctxtComFutIntraMinperSh, Me.ctxtComFutCarryMinperSh, Me.ctxtComFutIntraMinbrokPS, Me.ctxtComFutCarryMinbrokPS, Me.XrLabel161, Me.ctxtComFutCarryDelAstMinbrokPS, Me.ctxtComFutDelAsCarryMinperSh, Me.ctxtComFutJobOpPosInt, Me.XrLabel165, Me.XrLabel166, Me.XrLabel167, Me.ctxtComFutMinBrokperOrdExe, Me.ctxtComFutPercexpiry, Me.XrLabel170, Me.ctxtComFutExpiryMinperSh, Me.ctxtComFutJobBrokperlotDealAst, Me.ctxtComFutJobBrokperlotEx, Me.ctxtFutComJobBrokperlot, Me.ctxtComFutBadBrokperlotDealAst, Me.XrLabel176, Me.ctxtComFutBadBrokperlot})
        Me.grpMCX.Name = "grpMCX"
        '
        'grpCharges
        '
        Me.grpCharges.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel351, Me.ctxtCashGSTCharges, Me.XrLabel349, Me.ctxtCashStampDuty, Me.XrLabel347, Me.ctxtComSEBIturnover, Me.XrLabel345, Me.ctxtCashSTT, Me.XrLabel343, Me.lblCash, Me.XrLabel339, Me.lblDeriCommodity, Me.ctxtDerComSTT, Me.ctxtDerComTranCharges, Me.ctxtCashTranCharges, Me.ctxtComStampCharges, Me.ctxtComGSTCharges, Me.lblDeriCurrency, Me.ctxtDerCurSTT, Me.ctxtCurTranCharges, Me.ctxtCurSEBIturnover, Me.ctxtCurStampCharges, Me.ctxtCurGSTCharges, Me.lblderiEquity, Me.ctxtDerSTT, Me.ctxtDerTranCharges, Me.ctxtDerSEBIturnover, Me.ctxtDerStampCharges, Me.ctxtDerGSTCharges, Me.ctxtCashSEBIturnover, Me.lblnote2, Me.ctxtComFCarrybrokperc, Me.ctxtComOptJobBrokperlotEx, Me.XrLabel16, Me.XrLabel4, Me.Xrlblnote})
        Me.grpCharges.Name = "grpCharges"
        '
        'RptKsBrokDet
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.grpOther, Me.GroupHeader1, Me.grpFnOFut, Me.grpCash, Me.grpCDS, Me.grpMCX, Me.grpCharges})
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!)
        Me.Version = "23.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents grpOther As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents LogoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents grpFnOFut As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents grpCash As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Xrlblcashintraday As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtBrokCashIntraday As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtBrokCashDelpercnt As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtBrokCashJobMinperOrd As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtBrokCashDelMinbrokperOrd As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel37 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCashDealerDelMinBrokperord As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCashDealerassDel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel46 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents grpCDS As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel217 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents grpMCX As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel293 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel308 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel484 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel483 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel482 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel481 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel489 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFirmname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel488 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel487 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel486 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel485 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel490 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel492 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel493 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFirmaddress As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel491 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel495 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel494 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel496 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel497 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtlocationnew As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtadd2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtmobresno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtadd1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtadd3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryBrokperLot As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel50 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstBrokPL As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrBrokperLot As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpiryBrokperLot As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraBrokperLot As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpiryMinperSh As DevExpress.XtraReports.UI.XRLabel
End Class
