<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptNORBENOWelCome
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptNORBENOWelCome))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel47 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel46 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCOWNCODE1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCXUSERDEFINED81 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCEMAILADDRESS1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCNOMINEENAME1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNCOMMONCLIENTNUMBER1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCBRANCHCODE1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblBANKACCOUNTNUMBER = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRTxtBankName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblparamBankname = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTelNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblState = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblMobileno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTNAME1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.lblCCLIENTADDRESS1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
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
        'TopMargin
        '
        Me.TopMargin.HeightF = 10.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel59, Me.XrLabel58, Me.XrLabel57, Me.XrLabel56, Me.XrLabel55, Me.XrLabel54, Me.XrLabel53, Me.XrLabel52, Me.XrLabel51, Me.XrLabel50, Me.XrLabel49, Me.XrLabel48, Me.XrLabel47, Me.XrLabel46, Me.XrLabel45, Me.XrLabel44, Me.lblCOWNCODE1, Me.XrLabel42, Me.lblCXUSERDEFINED81, Me.lblCEMAILADDRESS1, Me.lblCNOMINEENAME1, Me.lblNCOMMONCLIENTNUMBER1, Me.lblCBRANCHCODE1, Me.lblBANKACCOUNTNUMBER, Me.XrLabel29, Me.XrLabel28, Me.XrLabel27, Me.XrLabel25, Me.XrLabel24, Me.XrLabel23, Me.XrLabel22, Me.XrLabel21, Me.XrLabel20, Me.XrLabel19, Me.XrRTxtBankName, Me.XrLabel17, Me.XrLabel16, Me.XrLabel15, Me.XrLabel14, Me.lblparamBankname, Me.XrLabel2, Me.XrLabel6, Me.XrLabel4, Me.XrLabel5, Me.XrLabel3, Me.XrLabel7, Me.XrLabel11, Me.XrLabel12, Me.XrLabel10, Me.XrLabel8, Me.XrLabel9, Me.lblTelNo, Me.lblState, Me.lblMobileno, Me.XrLabel1, Me.lblPin, Me.lblCCLIENTNAME1, Me.XrPageInfo1, Me.lblCCLIENTADDRESS1, Me.lblCCLIENTADDRESS3, Me.lblCCLIENTADDRESS2})
        Me.GroupHeader1.HeightF = 1056.167!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrLabel59
        '
        Me.XrLabel59.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel59.LocationFloat = New DevExpress.Utils.PointFloat(315.0!, 559.8334!)
        Me.XrLabel59.Name = "XrLabel59"
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.StylePriority.UseTextAlignment = False
        Me.XrLabel59.Text = ":"
        Me.XrLabel59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel58
        '
        Me.XrLabel58.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel58.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 546.1667!)
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        Me.XrLabel58.Text = ":"
        Me.XrLabel58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel57
        '
        Me.XrLabel57.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel57.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 532.5!)
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel57.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.StylePriority.UseTextAlignment = False
        Me.XrLabel57.Text = ":"
        Me.XrLabel57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel56
        '
        Me.XrLabel56.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 518.8333!)
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.XrLabel56.Text = ":"
        Me.XrLabel56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel55
        '
        Me.XrLabel55.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 505.1667!)
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = ":"
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel54
        '
        Me.XrLabel54.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 491.5!)
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.Text = ":"
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel53
        '
        Me.XrLabel53.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel53.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 477.8333!)
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel53.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel53.Text = ":"
        Me.XrLabel53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel52
        '
        Me.XrLabel52.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(79.33333!, 464.1667!)
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.Text = "a. Client Code"
        '
        'XrLabel51
        '
        Me.XrLabel51.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(79.33333!, 477.8333!)
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.Text = "b. Demat a/c No."
        '
        'XrLabel50
        '
        Me.XrLabel50.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(79.33333!, 491.5!)
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.Text = "c. Login Id "
        '
        'XrLabel49
        '
        Me.XrLabel49.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(79.33333!, 505.1667!)
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.Text = "d. Email"
        '
        'XrLabel48
        '
        Me.XrLabel48.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel48.LocationFloat = New DevExpress.Utils.PointFloat(79.33336!, 518.8333!)
        Me.XrLabel48.Name = "XrLabel48"
        Me.XrLabel48.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel48.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel48.StylePriority.UseFont = False
        Me.XrLabel48.Text = "e. Nominee Name"
        '
        'XrLabel47
        '
        Me.XrLabel47.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel47.LocationFloat = New DevExpress.Utils.PointFloat(79.33339!, 532.5!)
        Me.XrLabel47.Name = "XrLabel47"
        Me.XrLabel47.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel47.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel47.StylePriority.UseFont = False
        Me.XrLabel47.Text = "f. Nominee Reg No."
        '
        'XrLabel46
        '
        Me.XrLabel46.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel46.LocationFloat = New DevExpress.Utils.PointFloat(79.33333!, 546.1667!)
        Me.XrLabel46.Name = "XrLabel46"
        Me.XrLabel46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel46.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel46.StylePriority.UseFont = False
        Me.XrLabel46.Text = "g. Branch Code"
        '
        'XrLabel45
        '
        Me.XrLabel45.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel45.LocationFloat = New DevExpress.Utils.PointFloat(79.33334!, 559.8334!)
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel45.SizeF = New System.Drawing.SizeF(235.1666!, 13.66669!)
        Me.XrLabel45.StylePriority.UseFont = False
        Me.XrLabel45.Text = "h. Savings Bank Account Number with NORBENO Bank"
        '
        'XrLabel44
        '
        Me.XrLabel44.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(196.0!, 464.1667!)
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel44.Text = ":"
        Me.XrLabel44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblCOWNCODE1
        '
        Me.lblCOWNCODE1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCOWNCODE1.LocationFloat = New DevExpress.Utils.PointFloat(205.1666!, 464.1667!)
        Me.lblCOWNCODE1.Name = "lblCOWNCODE1"
        Me.lblCOWNCODE1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCOWNCODE1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCOWNCODE1.StylePriority.UseFont = False
        '
        'XrLabel42
        '
        Me.XrLabel42.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(205.1666!, 477.8333!)
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.XrLabel42.StylePriority.UseFont = False
        '
        'lblCXUSERDEFINED81
        '
        Me.lblCXUSERDEFINED81.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCXUSERDEFINED81.LocationFloat = New DevExpress.Utils.PointFloat(205.1667!, 491.5!)
        Me.lblCXUSERDEFINED81.Name = "lblCXUSERDEFINED81"
        Me.lblCXUSERDEFINED81.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCXUSERDEFINED81.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCXUSERDEFINED81.StylePriority.UseFont = False
        '
        'lblCEMAILADDRESS1
        '
        Me.lblCEMAILADDRESS1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCEMAILADDRESS1.LocationFloat = New DevExpress.Utils.PointFloat(205.1667!, 505.1667!)
        Me.lblCEMAILADDRESS1.Name = "lblCEMAILADDRESS1"
        Me.lblCEMAILADDRESS1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCEMAILADDRESS1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCEMAILADDRESS1.StylePriority.UseFont = False
        '
        'lblCNOMINEENAME1
        '
        Me.lblCNOMINEENAME1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCNOMINEENAME1.LocationFloat = New DevExpress.Utils.PointFloat(205.1667!, 518.8333!)
        Me.lblCNOMINEENAME1.Name = "lblCNOMINEENAME1"
        Me.lblCNOMINEENAME1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCNOMINEENAME1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCNOMINEENAME1.StylePriority.UseFont = False
        '
        'lblNCOMMONCLIENTNUMBER1
        '
        Me.lblNCOMMONCLIENTNUMBER1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblNCOMMONCLIENTNUMBER1.LocationFloat = New DevExpress.Utils.PointFloat(205.1666!, 532.5!)
        Me.lblNCOMMONCLIENTNUMBER1.Name = "lblNCOMMONCLIENTNUMBER1"
        Me.lblNCOMMONCLIENTNUMBER1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNCOMMONCLIENTNUMBER1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblNCOMMONCLIENTNUMBER1.StylePriority.UseFont = False
        '
        'lblCBRANCHCODE1
        '
        Me.lblCBRANCHCODE1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCBRANCHCODE1.LocationFloat = New DevExpress.Utils.PointFloat(205.1666!, 546.1667!)
        Me.lblCBRANCHCODE1.Name = "lblCBRANCHCODE1"
        Me.lblCBRANCHCODE1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCBRANCHCODE1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCBRANCHCODE1.StylePriority.UseFont = False
        '
        'lblBANKACCOUNTNUMBER
        '
        Me.lblBANKACCOUNTNUMBER.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblBANKACCOUNTNUMBER.LocationFloat = New DevExpress.Utils.PointFloat(324.1666!, 559.8334!)
        Me.lblBANKACCOUNTNUMBER.Name = "lblBANKACCOUNTNUMBER"
        Me.lblBANKACCOUNTNUMBER.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBANKACCOUNTNUMBER.SizeF = New System.Drawing.SizeF(156.4999!, 13.66667!)
        Me.lblBANKACCOUNTNUMBER.StylePriority.UseFont = False
        '
        'XrLabel29
        '
        Me.XrLabel29.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel29.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 946.167!)
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel29.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.Text = "We once again welcome you to tradeportal.example and wish you Happy Investing!"
        '
        'XrLabel28
        '
        Me.XrLabel28.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 908.833!)
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(627.0!, 34.66663!)
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.Text = "As per regulatory requirement , we are  enclosing  a copy  of complete set of clie" & _
    "nt registration form along with supporting documents for your record."
        '
        'XrLabel27
        '
        Me.XrLabel27.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel27.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 1042.5!)
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel27.StylePriority.UseFont = False
        Me.XrLabel27.Text = "General Manager"
        '
        'XrLabel25
        '
        Me.XrLabel25.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 753.0!)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.Text = "provides  all  the relevant  details  for  you to  get initiated.   Kindly  follow" & _
    "  all  the  mentioned steps to  ensure  "
        '
        'XrLabel24
        '
        Me.XrLabel24.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 778.0!)
        Me.XrLabel24.Multiline = True
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(627.0!, 31.33331!)
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.Text = "a  smooth  start. Demos  & FAQ's are also available online on  tradeportal.example" & _
    " to enable you to understand the features and processes clearly." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'XrLabel23
        '
        Me.XrLabel23.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel23.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 968.833!)
        Me.XrLabel23.Name = "XrLabel23"
        Me.XrLabel23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel23.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel23.StylePriority.UseFont = False
        Me.XrLabel23.Text = "We once again welcome you to tradeportal.example and wish you Happy Investing!"
        '
        'XrLabel22
        '
        Me.XrLabel22.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel22.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 997.833!)
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel22.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.Text = "Best regards,"
        '
        'XrLabel21
        '
        Me.XrLabel21.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 811.3333!)
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.Text = "In case of any queries related to your tradeportal.example  trading account , you " & _
    "may contact our Customer "
        '
        'XrLabel20
        '
        Me.XrLabel20.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 836.3333!)
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.Text = "Care Desk at 1800-00-0100 ( toll-free from MTNL / BSNL numbers) or 022-55550100 (f" & _
    "rom GSM and other "
        '
        'XrLabel19
        '
        Me.XrLabel19.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 859.3333!)
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.Text = "landlines-standard charges apply).Customer Care timings: Monday to Friday 9 am to " & _
    "9 pm,Saturday 9 am to 3 "
        '
        'XrRTxtBankName
        '
        Me.XrRTxtBankName.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrRTxtBankName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 884.3333!)
        Me.XrRTxtBankName.Name = "XrRTxtBankName"
        Me.XrRTxtBankName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRTxtBankName.SizeF = New System.Drawing.SizeF(627.0!, 19.66667!)
        Me.XrRTxtBankName.StylePriority.UseFont = False
        Me.XrRTxtBankName.Text = resources.GetString("XrRTxtBankName.Text")
        '
        'XrLabel17
        '
        Me.XrLabel17.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 648.1666!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.Text = "to inform us within 10 days from the date of issue  about any discrepancy in the a" & _
    "ttached Client Master List, after which"
        '
        'XrLabel16
        '
        Me.XrLabel16.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 673.1666!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.Text = "this information would be considered as your acceptance of the same. "
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 597.1666!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = "Your login and trading passwords are being sent to you by courier, which you can e" & _
    "xpect to receive shortly.  "
        '
        'XrLabel14
        '
        Me.XrLabel14.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 622.1666!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.Text = "We have enclosed herewith the client master list (this will give you details of you" & _
    "r demat account). You are requested "
        '
        'lblparamBankname
        '
        Me.lblparamBankname.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblparamBankname.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 198.3334!)
        Me.lblparamBankname.Multiline = True
        Me.lblparamBankname.Name = "lblparamBankname"
        Me.lblparamBankname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblparamBankname.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.lblparamBankname.StylePriority.UseFont = False
        Me.lblparamBankname.Text = resources.GetString("lblparamBankname.Text")
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 167.5!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "Congratulations, your online investing account with tradeportal.example has now be" & _
    "en activated. "
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 341.5!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "research  reports  and other  tools to gain  insights on  where to invest your mon" & _
    "ey.  Experience high-speed trade "
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 291.5!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "informed and disciplined manner.tradeportal.example is a world class investing pla" & _
    "tform that would hand hold"
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 316.5!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = "you through your entire investment  journey -access the latest market news,  analy" & _
    "sis, experts  "
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 266.5!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "You can now say goodbye to all the hassles of investing and embark on your wealth " & _
    "building journey in an easy, "
        '
        'XrLabel7
        '
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 366.5!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.Text = "execution through a  choice of trading platforms.  Monitor your net  worth and  we" & _
    "alth  on the Portfolio Tracker. "
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 695.1667!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(627.0!, 33.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "Please note that all Contract notes for equity transactions  would be directly ema" & _
    "iled on your given email ID that is  mentioned above."
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 732.1667!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = "To get  started  on  your tradeportal.example  trading account , we have enclosed " & _
    "herewith  a  Demo Cd which "
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 445.5!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = "Please make note of your account details:"
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 391.5!)
        Me.XrLabel8.Multiline = True
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = "You  can  now do  all  of this within  the  comforts  of  your home  or office, wh" & _
    "enever you  have the time for it. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 416.5!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(627.0!, 13.66667!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = """This trading facility is now available to all "" + {cmdQuery.CBANKNAME} + ""  customer" & _
    "s having Demat Account and Savings / Current account. """
        '
        'lblTelNo
        '
        Me.lblTelNo.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblTelNo.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 102.5!)
        Me.lblTelNo.Name = "lblTelNo"
        Me.lblTelNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTelNo.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblTelNo.StylePriority.UseFont = False
        Me.lblTelNo.Text = "Tel"
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblState.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 88.83337!)
        Me.lblState.Name = "lblState"
        Me.lblState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblState.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblState.StylePriority.UseFont = False
        Me.lblState.Text = "State"
        '
        'lblMobileno
        '
        Me.lblMobileno.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblMobileno.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 116.1667!)
        Me.lblMobileno.Name = "lblMobileno"
        Me.lblMobileno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMobileno.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblMobileno.StylePriority.UseFont = False
        Me.lblMobileno.Text = "Mob"
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 142.8334!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "Dear Sir / Madam ,"
        '
        'lblPin
        '
        Me.lblPin.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblPin.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 75.16669!)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPin.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblPin.StylePriority.UseFont = False
        Me.lblPin.Text = "Pin"
        '
        'lblCCLIENTNAME1
        '
        Me.lblCCLIENTNAME1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTNAME1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 20.50001!)
        Me.lblCCLIENTNAME1.Name = "lblCCLIENTNAME1"
        Me.lblCCLIENTNAME1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTNAME1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTNAME1.StylePriority.UseFont = False
        Me.lblCCLIENTNAME1.Text = "Name"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrPageInfo1.Format = "{0:dd/MM/yyyy}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.8333333!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(66.66666!, 19.66667!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        '
        'lblCCLIENTADDRESS1
        '
        Me.lblCCLIENTADDRESS1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTADDRESS1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 34.16668!)
        Me.lblCCLIENTADDRESS1.Name = "lblCCLIENTADDRESS1"
        Me.lblCCLIENTADDRESS1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTADDRESS1.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS1.Text = "Add1"
        '
        'lblCCLIENTADDRESS3
        '
        Me.lblCCLIENTADDRESS3.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTADDRESS3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 61.50002!)
        Me.lblCCLIENTADDRESS3.Name = "lblCCLIENTADDRESS3"
        Me.lblCCLIENTADDRESS3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS3.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTADDRESS3.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS3.Text = "Add3"
        '
        'lblCCLIENTADDRESS2
        '
        Me.lblCCLIENTADDRESS2.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTADDRESS2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 47.83335!)
        Me.lblCCLIENTADDRESS2.Name = "lblCCLIENTADDRESS2"
        Me.lblCCLIENTADDRESS2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS2.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTADDRESS2.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS2.Text = "Add2"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.HeightF = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        '
        'RptNORBENOWelCome
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.GroupFooter1})
        Me.Margins = New System.Drawing.Printing.Margins(100, 100, 10, 0)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "10.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
