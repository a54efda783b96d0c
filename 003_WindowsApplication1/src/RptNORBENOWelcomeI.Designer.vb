<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptNORBENOWelComeI
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.lblTelNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblMobileno = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.lblCCLIENTNAME1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCCLIENTADDRESS1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblState = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblPin = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblBank = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.GroupHeader3 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xlblbankname = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader4 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.GroupHeader5 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel52 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel51 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel53 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel49 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCXUSERDEFINED81 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCEMAILADDRESS1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCOWNCODE1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader6 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblnomname = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblRnoNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblNCOMMONCLIENTNUMBER1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCBRANCHCODE1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblBANKACCOUNTNUMBER = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblBCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblsavingBAC = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCNOMINEENAME1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader7 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader8 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.lblline3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblline4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblline1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblline2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader9 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader10 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.lblline6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblline7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRTxtBankName = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblline5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader11 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.HeightF = 0.0!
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
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblTelNo, Me.lblCCLIENTADDRESS3, Me.lblMobileno, Me.lblCCLIENTADDRESS2, Me.XrPageInfo1, Me.lblCCLIENTNAME1, Me.XrLabel1, Me.lblCCLIENTADDRESS1, Me.XrLabel2, Me.lblState, Me.lblPin})
        Me.GroupHeader1.HeightF = 160.8419!
        Me.GroupHeader1.Level = 10
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        '
        'lblTelNo
        '
        Me.lblTelNo.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblTelNo.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 106.1753!)
        Me.lblTelNo.Name = "lblTelNo"
        Me.lblTelNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTelNo.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblTelNo.StylePriority.UseFont = False
        Me.lblTelNo.Text = ""
        '
        'lblCCLIENTADDRESS3
        '
        Me.lblCCLIENTADDRESS3.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTADDRESS3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 65.17524!)
        Me.lblCCLIENTADDRESS3.Name = "lblCCLIENTADDRESS3"
        Me.lblCCLIENTADDRESS3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS3.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTADDRESS3.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS3.Text = ""
        '
        'lblMobileno
        '
        Me.lblMobileno.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblMobileno.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 119.8419!)
        Me.lblMobileno.Name = "lblMobileno"
        Me.lblMobileno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblMobileno.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblMobileno.StylePriority.UseFont = False
        Me.lblMobileno.Text = ""
        '
        'lblCCLIENTADDRESS2
        '
        Me.lblCCLIENTADDRESS2.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTADDRESS2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 51.50857!)
        Me.lblCCLIENTADDRESS2.Name = "lblCCLIENTADDRESS2"
        Me.lblCCLIENTADDRESS2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS2.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTADDRESS2.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS2.Text = ""
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrPageInfo1.Format = ""
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 3.529412!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(66.66666!, 13.66667!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        '
        'lblCCLIENTNAME1
        '
        Me.lblCCLIENTNAME1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTNAME1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 24.17523!)
        Me.lblCCLIENTNAME1.Name = "lblCCLIENTNAME1"
        Me.lblCCLIENTNAME1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTNAME1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTNAME1.StylePriority.UseFont = False
        Me.lblCCLIENTNAME1.Text = ""
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 133.5086!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = ""
        '
        'lblCCLIENTADDRESS1
        '
        Me.lblCCLIENTADDRESS1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCCLIENTADDRESS1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 37.8419!)
        Me.lblCCLIENTADDRESS1.Name = "lblCCLIENTADDRESS1"
        Me.lblCCLIENTADDRESS1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTADDRESS1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCCLIENTADDRESS1.StylePriority.UseFont = False
        Me.lblCCLIENTADDRESS1.Text = ""
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 147.1753!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = ""
        '
        'lblState
        '
        Me.lblState.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblState.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 92.50858!)
        Me.lblState.Name = "lblState"
        Me.lblState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblState.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblState.StylePriority.UseFont = False
        Me.lblState.Text = ""
        '
        'lblPin
        '
        Me.lblPin.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblPin.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 78.84191!)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblPin.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblPin.StylePriority.UseFont = False
        Me.lblPin.Text = ""
        '
        'lblBank
        '
        Me.lblBank.CanShrink = True
        Me.lblBank.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblBank.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblBank.Multiline = True
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBank.SizeF = New System.Drawing.SizeF(606.5!, 13.66667!)
        Me.lblBank.StylePriority.UseFont = False
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblBank})
        Me.GroupHeader2.HeightF = 13.66667!
        Me.GroupHeader2.Level = 9
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'GroupHeader3
        '
        Me.GroupHeader3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrLabel6, Me.XrLabel5, Me.XrLabel8, Me.XrLabel7, Me.XrLabel3})
        Me.GroupHeader3.HeightF = 82.00002!
        Me.GroupHeader3.Level = 8
        Me.GroupHeader3.Name = "GroupHeader3"
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 13.66667!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = ""
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 41.00001!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = ""
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 27.33334!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = ""
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 68.33335!)
        Me.XrLabel8.Multiline = True
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = ""
        '
        'XrLabel7
        '
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 54.66668!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.Text = ""
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = ""
        '
        'xlblbankname
        '
        Me.xlblbankname.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.xlblbankname.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xlblbankname.Multiline = True
        Me.xlblbankname.Name = "xlblbankname"
        Me.xlblbankname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xlblbankname.SizeF = New System.Drawing.SizeF(608.9999!, 13.66668!)
        Me.xlblbankname.StylePriority.UseFont = False
        '
        'GroupHeader4
        '
        Me.GroupHeader4.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xlblbankname})
        Me.GroupHeader4.HeightF = 13.66668!
        Me.GroupHeader4.Level = 7
        Me.GroupHeader4.Name = "GroupHeader4"
        '
        'GroupHeader5
        '
        Me.GroupHeader5.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel52, Me.XrLabel51, Me.XrLabel50, Me.XrLabel55, Me.XrLabel54, Me.XrLabel53, Me.XrLabel49, Me.lblCXUSERDEFINED81, Me.lblCEMAILADDRESS1, Me.XrLabel10, Me.XrLabel44, Me.lblCOWNCODE1, Me.XrLabel42})
        Me.GroupHeader5.HeightF = 76.16669!
        Me.GroupHeader5.Level = 6
        Me.GroupHeader5.Name = "GroupHeader5"
        '
        'XrLabel52
        '
        Me.XrLabel52.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 21.49999!)
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.Text = ""
        '
        'XrLabel51
        '
        Me.XrLabel51.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 35.16668!)
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.Text = ""
        '
        'XrLabel50
        '
        Me.XrLabel50.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 48.83331!)
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.Text = ""
        '
        'XrLabel55
        '
        Me.XrLabel55.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel55.LocationFloat = New DevExpress.Utils.PointFloat(164.1667!, 62.5!)
        Me.XrLabel55.Name = "XrLabel55"
        Me.XrLabel55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel55.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel55.StylePriority.UseFont = False
        Me.XrLabel55.StylePriority.UseTextAlignment = False
        Me.XrLabel55.Text = ""
        Me.XrLabel55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel54
        '
        Me.XrLabel54.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(164.1667!, 48.83334!)
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.Text = ""
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel53
        '
        Me.XrLabel53.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel53.LocationFloat = New DevExpress.Utils.PointFloat(164.1667!, 35.16666!)
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel53.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel53.Text = ""
        Me.XrLabel53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel49
        '
        Me.XrLabel49.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel49.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 62.5!)
        Me.XrLabel49.Name = "XrLabel49"
        Me.XrLabel49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel49.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.XrLabel49.StylePriority.UseFont = False
        Me.XrLabel49.Text = ""
        '
        'lblCXUSERDEFINED81
        '
        Me.lblCXUSERDEFINED81.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCXUSERDEFINED81.LocationFloat = New DevExpress.Utils.PointFloat(173.3334!, 48.83335!)
        Me.lblCXUSERDEFINED81.Name = "lblCXUSERDEFINED81"
        Me.lblCXUSERDEFINED81.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCXUSERDEFINED81.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCXUSERDEFINED81.StylePriority.UseFont = False
        '
        'lblCEMAILADDRESS1
        '
        Me.lblCEMAILADDRESS1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCEMAILADDRESS1.LocationFloat = New DevExpress.Utils.PointFloat(173.3334!, 62.50002!)
        Me.lblCEMAILADDRESS1.Name = "lblCEMAILADDRESS1"
        Me.lblCEMAILADDRESS1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCEMAILADDRESS1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCEMAILADDRESS1.StylePriority.UseFont = False
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.Text = ""
        '
        'XrLabel44
        '
        Me.XrLabel44.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(164.1667!, 21.49999!)
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel44.Text = ""
        Me.XrLabel44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblCOWNCODE1
        '
        Me.lblCOWNCODE1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCOWNCODE1.LocationFloat = New DevExpress.Utils.PointFloat(173.3334!, 21.5!)
        Me.lblCOWNCODE1.Name = "lblCOWNCODE1"
        Me.lblCOWNCODE1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCOWNCODE1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCOWNCODE1.StylePriority.UseFont = False
        '
        'XrLabel42
        '
        Me.XrLabel42.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(173.3334!, 35.16668!)
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.XrLabel42.StylePriority.UseFont = False
        '
        'GroupHeader6
        '
        Me.GroupHeader6.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel56, Me.lblnomname, Me.lblRnoNo, Me.XrLabel59, Me.XrLabel58, Me.XrLabel57, Me.lblNCOMMONCLIENTNUMBER1, Me.lblCBRANCHCODE1, Me.lblBANKACCOUNTNUMBER, Me.lblBCode, Me.lblsavingBAC, Me.lblCNOMINEENAME1})
        Me.GroupHeader6.HeightF = 54.6667!
        Me.GroupHeader6.Level = 5
        Me.GroupHeader6.Name = "GroupHeader6"
        '
        'XrLabel56
        '
        Me.XrLabel56.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(164.5!, 0.0!)
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.XrLabel56.Text = ""
        Me.XrLabel56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblnomname
        '
        Me.lblnomname.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblnomname.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 0.0!)
        Me.lblnomname.Name = "lblnomname"
        Me.lblnomname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblnomname.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.lblnomname.StylePriority.UseFont = False
        Me.lblnomname.Text = ""
        '
        'lblRnoNo
        '
        Me.lblRnoNo.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblRnoNo.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 13.66667!)
        Me.lblRnoNo.Name = "lblRnoNo"
        Me.lblRnoNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblRnoNo.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.lblRnoNo.StylePriority.UseFont = False
        Me.lblRnoNo.Text = ""
        '
        'XrLabel59
        '
        Me.XrLabel59.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel59.LocationFloat = New DevExpress.Utils.PointFloat(304.0!, 41.00001!)
        Me.XrLabel59.Name = "XrLabel59"
        Me.XrLabel59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel59.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel59.StylePriority.UseFont = False
        Me.XrLabel59.StylePriority.UseTextAlignment = False
        Me.XrLabel59.Text = ""
        Me.XrLabel59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel58
        '
        Me.XrLabel58.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel58.LocationFloat = New DevExpress.Utils.PointFloat(164.5!, 27.33334!)
        Me.XrLabel58.Name = "XrLabel58"
        Me.XrLabel58.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel58.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel58.StylePriority.UseFont = False
        Me.XrLabel58.StylePriority.UseTextAlignment = False
        Me.XrLabel58.Text = ""
        Me.XrLabel58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel57
        '
        Me.XrLabel57.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel57.LocationFloat = New DevExpress.Utils.PointFloat(164.5!, 13.66667!)
        Me.XrLabel57.Name = "XrLabel57"
        Me.XrLabel57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel57.SizeF = New System.Drawing.SizeF(9.166672!, 13.66667!)
        Me.XrLabel57.StylePriority.UseFont = False
        Me.XrLabel57.StylePriority.UseTextAlignment = False
        Me.XrLabel57.Text = ""
        Me.XrLabel57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblNCOMMONCLIENTNUMBER1
        '
        Me.lblNCOMMONCLIENTNUMBER1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblNCOMMONCLIENTNUMBER1.LocationFloat = New DevExpress.Utils.PointFloat(174.3334!, 13.66668!)
        Me.lblNCOMMONCLIENTNUMBER1.Name = "lblNCOMMONCLIENTNUMBER1"
        Me.lblNCOMMONCLIENTNUMBER1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblNCOMMONCLIENTNUMBER1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblNCOMMONCLIENTNUMBER1.StylePriority.UseFont = False
        '
        'lblCBRANCHCODE1
        '
        Me.lblCBRANCHCODE1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCBRANCHCODE1.LocationFloat = New DevExpress.Utils.PointFloat(174.3334!, 27.33337!)
        Me.lblCBRANCHCODE1.Name = "lblCBRANCHCODE1"
        Me.lblCBRANCHCODE1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCBRANCHCODE1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCBRANCHCODE1.StylePriority.UseFont = False
        '
        'lblBANKACCOUNTNUMBER
        '
        Me.lblBANKACCOUNTNUMBER.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblBANKACCOUNTNUMBER.LocationFloat = New DevExpress.Utils.PointFloat(313.5!, 41.00001!)
        Me.lblBANKACCOUNTNUMBER.Name = "lblBANKACCOUNTNUMBER"
        Me.lblBANKACCOUNTNUMBER.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBANKACCOUNTNUMBER.SizeF = New System.Drawing.SizeF(163.3334!, 13.66667!)
        Me.lblBANKACCOUNTNUMBER.StylePriority.UseFont = False
        '
        'lblBCode
        '
        Me.lblBCode.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblBCode.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 27.33334!)
        Me.lblBCode.Name = "lblBCode"
        Me.lblBCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBCode.SizeF = New System.Drawing.SizeF(116.6667!, 13.66667!)
        Me.lblBCode.StylePriority.UseFont = False
        Me.lblBCode.Text = ""
        '
        'lblsavingBAC
        '
        Me.lblsavingBAC.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblsavingBAC.LocationFloat = New DevExpress.Utils.PointFloat(47.5!, 41.00001!)
        Me.lblsavingBAC.Name = "lblsavingBAC"
        Me.lblsavingBAC.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblsavingBAC.SizeF = New System.Drawing.SizeF(256.5!, 13.66669!)
        Me.lblsavingBAC.StylePriority.UseFont = False
        Me.lblsavingBAC.Text = ""
        '
        'lblCNOMINEENAME1
        '
        Me.lblCNOMINEENAME1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblCNOMINEENAME1.LocationFloat = New DevExpress.Utils.PointFloat(174.3334!, 1.567684E-05!)
        Me.lblCNOMINEENAME1.Name = "lblCNOMINEENAME1"
        Me.lblCNOMINEENAME1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCNOMINEENAME1.SizeF = New System.Drawing.SizeF(302.5!, 13.66667!)
        Me.lblCNOMINEENAME1.StylePriority.UseFont = False
        '
        'GroupHeader7
        '
        Me.GroupHeader7.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel15})
        Me.GroupHeader7.HeightF = 13.66667!
        Me.GroupHeader7.Level = 4
        Me.GroupHeader7.Name = "GroupHeader7"
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = ""
        '
        'GroupHeader8
        '
        Me.GroupHeader8.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblline3, Me.lblline4, Me.lblline1, Me.lblline2})
        Me.GroupHeader8.HeightF = 67.33336!
        Me.GroupHeader8.Level = 3
        Me.GroupHeader8.Name = "GroupHeader8"
        '
        'lblline3
        '
        Me.lblline3.CanShrink = True
        Me.lblline3.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 27.33334!)
        Me.lblline3.Name = "lblline3"
        Me.lblline3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline3.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.lblline3.StylePriority.UseFont = False
        Me.lblline3.Text = ""
        '
        'lblline4
        '
        Me.lblline4.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 41.00001!)
        Me.lblline4.Multiline = True
        Me.lblline4.Name = "lblline4"
        Me.lblline4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline4.SizeF = New System.Drawing.SizeF(532.6176!, 26.33335!)
        Me.lblline4.StylePriority.UseFont = False
        Me.lblline4.Text = ""
        '
        'lblline1
        '
        Me.lblline1.CanShrink = True
        Me.lblline1.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblline1.Name = "lblline1"
        Me.lblline1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline1.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.lblline1.StylePriority.UseFont = False
        Me.lblline1.Text = ""
        '
        'lblline2
        '
        Me.lblline2.CanShrink = True
        Me.lblline2.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 13.66667!)
        Me.lblline2.Name = "lblline2"
        Me.lblline2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline2.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.lblline2.StylePriority.UseFont = False
        Me.lblline2.Text = ""
        '
        'GroupHeader9
        '
        Me.GroupHeader9.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel21, Me.XrLabel20, Me.XrLabel19, Me.XrLabel12, Me.XrLabel25, Me.XrLabel24})
        Me.GroupHeader9.HeightF = 99.66666!
        Me.GroupHeader9.Level = 2
        Me.GroupHeader9.Name = "GroupHeader9"
        '
        'XrLabel21
        '
        Me.XrLabel21.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel21.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 58.66665!)
        Me.XrLabel21.Name = "XrLabel21"
        Me.XrLabel21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel21.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel21.StylePriority.UseFont = False
        Me.XrLabel21.Text = ""
        '
        'XrLabel20
        '
        Me.XrLabel20.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel20.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 72.33332!)
        Me.XrLabel20.Name = "XrLabel20"
        Me.XrLabel20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel20.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel20.StylePriority.UseFont = False
        Me.XrLabel20.Text = ""
        '
        'XrLabel19
        '
        Me.XrLabel19.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel19.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 85.99999!)
        Me.XrLabel19.Name = "XrLabel19"
        Me.XrLabel19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel19.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel19.StylePriority.UseFont = False
        Me.XrLabel19.Text = ""
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.Text = ""
        '
        'XrLabel25
        '
        Me.XrLabel25.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 13.66667!)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.Text = ""
        '
        'XrLabel24
        '
        Me.XrLabel24.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 27.33334!)
        Me.XrLabel24.Multiline = True
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(555.1765!, 31.33331!)
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.Text = ""
        '
        'GroupHeader10
        '
        Me.GroupHeader10.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblline6, Me.lblline7, Me.XrRTxtBankName, Me.lblline5})
        Me.GroupHeader10.HeightF = 75.66664!
        Me.GroupHeader10.Level = 1
        Me.GroupHeader10.Name = "GroupHeader10"
        '
        'lblline6
        '
        Me.lblline6.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 48.3333!)
        Me.lblline6.Name = "lblline6"
        Me.lblline6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline6.SizeF = New System.Drawing.SizeF(608.9999!, 13.66668!)
        Me.lblline6.StylePriority.UseFont = False
        Me.lblline6.Text = ""
        '
        'lblline7
        '
        Me.lblline7.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline7.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 61.99997!)
        Me.lblline7.Name = "lblline7"
        Me.lblline7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline7.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.lblline7.StylePriority.UseFont = False
        Me.lblline7.Text = ""
        '
        'XrRTxtBankName
        '
        Me.XrRTxtBankName.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrRTxtBankName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrRTxtBankName.Multiline = True
        Me.XrRTxtBankName.Name = "XrRTxtBankName"
        Me.XrRTxtBankName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRTxtBankName.SizeF = New System.Drawing.SizeF(569.8108!, 13.66667!)
        Me.XrRTxtBankName.StylePriority.UseFont = False
        Me.XrRTxtBankName.Text = "XrRTxtBankName"
        '
        'lblline5
        '
        Me.lblline5.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.lblline5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 13.66667!)
        Me.lblline5.Name = "lblline5"
        Me.lblline5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblline5.SizeF = New System.Drawing.SizeF(587.8235!, 34.66663!)
        Me.lblline5.StylePriority.UseFont = False
        Me.lblline5.Text = ""
        '
        'GroupHeader11
        '
        Me.GroupHeader11.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel27, Me.XrLabel22})
        Me.GroupHeader11.HeightF = 51.16667!
        Me.GroupHeader11.Name = "GroupHeader11"
        '
        'XrLabel27
        '
        Me.XrLabel27.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel27.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 37.5!)
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel27.StylePriority.UseFont = False
        Me.XrLabel27.Text = ""
        '
        'XrLabel22
        '
        Me.XrLabel22.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrLabel22.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel22.SizeF = New System.Drawing.SizeF(609.0!, 13.66667!)
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.Text = ""
        '
        'RptNORBENOWelComeI
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.GroupHeader2, Me.GroupHeader3, Me.GroupHeader4, Me.GroupHeader5, Me.GroupHeader6, Me.GroupHeader7, Me.GroupHeader8, Me.GroupHeader9, Me.GroupHeader10, Me.GroupHeader11})
        Me.Margins = New System.Drawing.Printing.Margins(94, 114, 0, 0)
        Me.Version = ""
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents lblCCLIENTADDRESS1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTADDRESS2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents lblCCLIENTNAME1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblPin As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblMobileno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader2 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents lblBank As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader3 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xlblbankname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader4 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader5 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel52 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel51 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel50 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel54 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel53 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel49 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCXUSERDEFINED81 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCEMAILADDRESS1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel44 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCOWNCODE1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel42 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader6 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel56 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblnomname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblRnoNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel59 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel58 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel57 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblNCOMMONCLIENTNUMBER1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCBRANCHCODE1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblBANKACCOUNTNUMBER As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblBCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblsavingBAC As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCNOMINEENAME1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader7 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader8 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents lblline3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblline4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblline1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblline2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader9 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader10 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents lblline6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblline7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRTxtBankName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblline5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupHeader11 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTADDRESS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTelNo As DevExpress.XtraReports.UI.XRLabel
End Class
