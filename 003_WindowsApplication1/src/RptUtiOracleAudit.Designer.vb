<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptUtiOracleAudit
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptUtiOracleAudit))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellUserName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellUserHost = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellTimeStamp = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellActivity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellObjectName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellGrantee = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.DtFromDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.DtTodate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtRptState = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtRptPinCity = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtRptAdress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.cTxtReportComapnyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo6 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo4 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.LogoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLabel29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.LogoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLabel30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtPageState = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtPageRptPinCity = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtPageRptAdress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.cTxtPageComapnyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo5 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 29.16667!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(821.5!, 29.16667!)
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellUserName, Me.XrTableCellUserHost, Me.XrTableCellTimeStamp, Me.XrTableCellActivity, Me.XrTableCellObjectName, Me.XrTableCellGrantee})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCellUserName
        '
        Me.XrTableCellUserName.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCellUserName.Name = "XrTableCellUserName"
        Me.XrTableCellUserName.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCellUserName.StylePriority.UseFont = False
        Me.XrTableCellUserName.StylePriority.UsePadding = False
        Me.XrTableCellUserName.StylePriority.UseTextAlignment = False
        Me.XrTableCellUserName.Text = "XrTableCellUserName"
        Me.XrTableCellUserName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCellUserName.Weight = 1.4366668701171874R
        '
        'XrTableCellUserHost
        '
        Me.XrTableCellUserHost.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCellUserHost.Name = "XrTableCellUserHost"
        Me.XrTableCellUserHost.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCellUserHost.StylePriority.UseFont = False
        Me.XrTableCellUserHost.StylePriority.UsePadding = False
        Me.XrTableCellUserHost.Text = "XrTableCellUserHost"
        Me.XrTableCellUserHost.Weight = 1.30833251953125R
        '
        'XrTableCellTimeStamp
        '
        Me.XrTableCellTimeStamp.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCellTimeStamp.Name = "XrTableCellTimeStamp"
        Me.XrTableCellTimeStamp.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCellTimeStamp.StylePriority.UseFont = False
        Me.XrTableCellTimeStamp.StylePriority.UsePadding = False
        Me.XrTableCellTimeStamp.Text = "XrTableCellTimeStamp"
        Me.XrTableCellTimeStamp.Weight = 1.4333337402343749R
        '
        'XrTableCellActivity
        '
        Me.XrTableCellActivity.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCellActivity.Name = "XrTableCellActivity"
        Me.XrTableCellActivity.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCellActivity.StylePriority.UseFont = False
        Me.XrTableCellActivity.StylePriority.UsePadding = False
        Me.XrTableCellActivity.Text = "XrTableCellActivity"
        Me.XrTableCellActivity.Weight = 1.383333740234375R
        '
        'XrTableCellObjectName
        '
        Me.XrTableCellObjectName.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCellObjectName.Name = "XrTableCellObjectName"
        Me.XrTableCellObjectName.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCellObjectName.StylePriority.UseFont = False
        Me.XrTableCellObjectName.StylePriority.UsePadding = False
        Me.XrTableCellObjectName.Text = "XrTableCellObjectName"
        Me.XrTableCellObjectName.Weight = 1.3000000000000001R
        '
        'XrTableCellGrantee
        '
        Me.XrTableCellGrantee.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCellGrantee.Name = "XrTableCellGrantee"
        Me.XrTableCellGrantee.StylePriority.UseFont = False
        Me.XrTableCellGrantee.Text = "XrTableCellGrantee"
        Me.XrTableCellGrantee.Weight = 1.3533331298828122R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 5.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 12.99998!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo5, Me.XrLabel12, Me.XrLabel10, Me.XrLabel7, Me.XrLabel6, Me.XrLabel5, Me.XrLabel2, Me.XrLabel1, Me.ctxtReportHeader, Me.XrLabel9, Me.DtFromDate, Me.XrLabel11, Me.DtTodate, Me.XrLabel3, Me.cTxtRptState, Me.cTxtRptPinCity, Me.cTxtRptAdress123, Me.XrLine1, Me.cTxtReportComapnyName, Me.XrPageInfo6, Me.XrLabel8, Me.XrLabel4, Me.XrPageInfo4, Me.LogoReportHeader, Me.XrLine3})
        Me.ReportHeader.HeightF = 149.8334!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel12
        '
        Me.XrLabel12.BackColor = System.Drawing.Color.Orange
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 145.1667!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(825.0!, 4.666656!)
        Me.XrLabel12.StylePriority.UseBackColor = False
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel10.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.ForeColor = System.Drawing.Color.White
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(687.6667!, 121.1667!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(137.3333!, 23.0!)
        Me.XrLabel10.StylePriority.UseBackColor = False
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseForeColor = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "Grantee"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel7.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.ForeColor = System.Drawing.Color.White
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(557.7294!, 121.1666!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(128.9373!, 23.0!)
        Me.XrLabel7.StylePriority.UseBackColor = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Object Name"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel6
        '
        Me.XrLabel6.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel6.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.ForeColor = System.Drawing.Color.White
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(419.8335!, 121.1667!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(136.8332!, 23.0!)
        Me.XrLabel6.StylePriority.UseBackColor = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseForeColor = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Activity"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel5.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.ForeColor = System.Drawing.Color.White
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(276.5!, 121.1666!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(141.8334!, 22.99999!)
        Me.XrLabel5.StylePriority.UseBackColor = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "TimeStamp"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel2.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.ForeColor = System.Drawing.Color.White
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(145.1667!, 121.1666!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(129.3333!, 22.99999!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "User Host"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel1.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.ForeColor = System.Drawing.Color.White
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 121.1666!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(143.8334!, 22.99999!)
        Me.XrLabel1.StylePriority.UseBackColor = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "User Name"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportHeader.ForeColor = System.Drawing.Color.Black
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(4.000002!, 90.41666!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(186.6666!, 13.83334!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.StylePriority.UseForeColor = False
        Me.ctxtReportHeader.StylePriority.UseTextAlignment = False
        Me.ctxtReportHeader.Text = "ORACLE AUDIT REPORT"
        Me.ctxtReportHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel9.ForeColor = System.Drawing.Color.Black
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(197.0001!, 90.41666!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(47.49997!, 13.83334!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "From :"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'DtFromDate
        '
        Me.DtFromDate.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtFromDate.ForeColor = System.Drawing.Color.Black
        Me.DtFromDate.LocationFloat = New DevExpress.Utils.PointFloat(247.6668!, 90.41666!)
        Me.DtFromDate.Name = "DtFromDate"
        Me.DtFromDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.DtFromDate.SizeF = New System.Drawing.SizeF(92.66663!, 13.83334!)
        Me.DtFromDate.StylePriority.UseFont = False
        Me.DtFromDate.StylePriority.UseForeColor = False
        Me.DtFromDate.StylePriority.UseTextAlignment = False
        Me.DtFromDate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.ForeColor = System.Drawing.Color.Black
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(344.8334!, 90.41666!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(31.66666!, 13.83334!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseForeColor = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "To :"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'DtTodate
        '
        Me.DtTodate.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtTodate.ForeColor = System.Drawing.Color.Black
        Me.DtTodate.LocationFloat = New DevExpress.Utils.PointFloat(379.8334!, 90.41666!)
        Me.DtTodate.Name = "DtTodate"
        Me.DtTodate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.DtTodate.SizeF = New System.Drawing.SizeF(100.9999!, 13.83333!)
        Me.DtTodate.StylePriority.UseFont = False
        Me.DtTodate.StylePriority.UseForeColor = False
        Me.DtTodate.StylePriority.UseTextAlignment = False
        Me.DtTodate.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 3.000005!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(58.0!, 14.33334!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Run Date:"
        '
        'cTxtRptState
        '
        Me.cTxtRptState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtRptState.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRptState.LocationFloat = New DevExpress.Utils.PointFloat(3.0!, 73.83353!)
        Me.cTxtRptState.Name = "cTxtRptState"
        Me.cTxtRptState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtRptState.SizeF = New System.Drawing.SizeF(364.6668!, 11.66667!)
        Me.cTxtRptState.StylePriority.UseBackColor = False
        Me.cTxtRptState.StylePriority.UseFont = False
        Me.cTxtRptState.StylePriority.UseTextAlignment = False
        Me.cTxtRptState.Text = "cTxtState"
        Me.cTxtRptState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtRptPinCity
        '
        Me.cTxtRptPinCity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtRptPinCity.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRptPinCity.LocationFloat = New DevExpress.Utils.PointFloat(3.0!, 61.16687!)
        Me.cTxtRptPinCity.Name = "cTxtRptPinCity"
        Me.cTxtRptPinCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtRptPinCity.SizeF = New System.Drawing.SizeF(364.6668!, 11.66666!)
        Me.cTxtRptPinCity.StylePriority.UseBackColor = False
        Me.cTxtRptPinCity.StylePriority.UseFont = False
        Me.cTxtRptPinCity.StylePriority.UseTextAlignment = False
        Me.cTxtRptPinCity.Text = "cTxtRptPinCity"
        Me.cTxtRptPinCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtRptAdress123
        '
        Me.cTxtRptAdress123.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtRptAdress123.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtRptAdress123.LocationFloat = New DevExpress.Utils.PointFloat(3.0!, 48.5002!)
        Me.cTxtRptAdress123.Name = "cTxtRptAdress123"
        Me.cTxtRptAdress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtRptAdress123.SizeF = New System.Drawing.SizeF(364.6668!, 11.66667!)
        Me.cTxtRptAdress123.StylePriority.UseBackColor = False
        Me.cTxtRptAdress123.StylePriority.UseFont = False
        Me.cTxtRptAdress123.StylePriority.UseTextAlignment = False
        Me.cTxtRptAdress123.Text = "cTxtRptAdress123"
        Me.cTxtRptAdress123.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLine1
        '
        Me.XrLine1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dash
        Me.XrLine1.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(2.999999!, 38.83672!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(812.0!, 5.330139!)
        Me.XrLine1.StylePriority.UseBorderDashStyle = False
        Me.XrLine1.StylePriority.UseForeColor = False
        '
        'cTxtReportComapnyName
        '
        Me.cTxtReportComapnyName.BackColor = System.Drawing.Color.White
        Me.cTxtReportComapnyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReportComapnyName.ForeColor = System.Drawing.Color.Orchid
        Me.cTxtReportComapnyName.LocationFloat = New DevExpress.Utils.PointFloat(3.0!, 21.00007!)
        Me.cTxtReportComapnyName.Name = "cTxtReportComapnyName"
        Me.cTxtReportComapnyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.cTxtReportComapnyName.SizeF = New System.Drawing.SizeF(638.1668!, 12.83666!)
        Me.cTxtReportComapnyName.StylePriority.UseBackColor = False
        Me.cTxtReportComapnyName.StylePriority.UseFont = False
        Me.cTxtReportComapnyName.StylePriority.UseForeColor = False
        Me.cTxtReportComapnyName.StylePriority.UsePadding = False
        Me.cTxtReportComapnyName.StylePriority.UseTextAlignment = False
        Me.cTxtReportComapnyName.Text = "cTxtReportComapnyName"
        Me.cTxtReportComapnyName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrPageInfo6
        '
        Me.XrPageInfo6.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo6.LocationFloat = New DevExpress.Utils.PointFloat(772.0!, 3.000005!)
        Me.XrPageInfo6.Name = "XrPageInfo6"
        Me.XrPageInfo6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo6.SizeF = New System.Drawing.SizeF(50.0!, 14.33334!)
        Me.XrPageInfo6.StylePriority.UseFont = False
        Me.XrPageInfo6.StylePriority.UseTextAlignment = False
        Me.XrPageInfo6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(713.8961!, 3.000005!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(54.83337!, 14.33334!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = "Page No:"
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(328.8369!, 3.000005!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(69.82996!, 14.33334!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "Run Time:"
        '
        'XrPageInfo4
        '
        Me.XrPageInfo4.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo4.Format = "{0:dd/MM/yyyy}"
        Me.XrPageInfo4.LocationFloat = New DevExpress.Utils.PointFloat(62.0!, 3.000005!)
        Me.XrPageInfo4.Name = "XrPageInfo4"
        Me.XrPageInfo4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo4.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo4.SizeF = New System.Drawing.SizeF(60.83332!, 14.33334!)
        Me.XrPageInfo4.StylePriority.UseFont = False
        Me.XrPageInfo4.StylePriority.UseTextAlignment = False
        Me.XrPageInfo4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LogoReportHeader
        '
        Me.LogoReportHeader.Image = CType(resources.GetObject("LogoReportHeader.Image"), System.Drawing.Image)
        Me.LogoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(716.8126!, 52.50014!)
        Me.LogoReportHeader.Name = "LogoReportHeader"
        Me.LogoReportHeader.SizeF = New System.Drawing.SizeF(62.41681!, 53.33322!)
        Me.LogoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLine3
        '
        Me.XrLine3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Double
        Me.XrLine3.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(4.000002!, 108.3333!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(811.0!, 4.33329!)
        Me.XrLine3.StylePriority.UseBorderDashStyle = False
        Me.XrLine3.StylePriority.UseForeColor = False
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel13, Me.XrPageInfo2, Me.XrLabel29, Me.XrLabel28, Me.XrLabel27, Me.XrLabel26, Me.XrLabel25, Me.XrLine4, Me.LogoPageHeader, Me.XrLabel30, Me.cTxtPageState, Me.cTxtPageRptPinCity, Me.cTxtPageRptAdress123, Me.XrLine2, Me.cTxtPageComapnyName, Me.XrPageInfo3, Me.XrLabel15, Me.XrLabel14, Me.XrPageInfo1, Me.XrLabel31})
        Me.PageHeader.HeightF = 142.8334!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'XrLabel29
        '
        Me.XrLabel29.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel29.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel29.ForeColor = System.Drawing.Color.White
        Me.XrLabel29.LocationFloat = New DevExpress.Utils.PointFloat(419.3335!, 114.1667!)
        Me.XrLabel29.Name = "XrLabel29"
        Me.XrLabel29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel29.SizeF = New System.Drawing.SizeF(136.8332!, 23.0!)
        Me.XrLabel29.StylePriority.UseBackColor = False
        Me.XrLabel29.StylePriority.UseFont = False
        Me.XrLabel29.StylePriority.UseForeColor = False
        Me.XrLabel29.StylePriority.UseTextAlignment = False
        Me.XrLabel29.Text = "Activity"
        Me.XrLabel29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel28
        '
        Me.XrLabel28.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel28.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel28.ForeColor = System.Drawing.Color.White
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(276.0!, 114.1666!)
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(141.8334!, 22.99999!)
        Me.XrLabel28.StylePriority.UseBackColor = False
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.StylePriority.UseForeColor = False
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel28.Text = "TimeStamp"
        Me.XrLabel28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel27
        '
        Me.XrLabel27.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel27.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel27.ForeColor = System.Drawing.Color.White
        Me.XrLabel27.LocationFloat = New DevExpress.Utils.PointFloat(144.6667!, 114.1666!)
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.SizeF = New System.Drawing.SizeF(129.8333!, 22.99999!)
        Me.XrLabel27.StylePriority.UseBackColor = False
        Me.XrLabel27.StylePriority.UseFont = False
        Me.XrLabel27.StylePriority.UseForeColor = False
        Me.XrLabel27.StylePriority.UseTextAlignment = False
        Me.XrLabel27.Text = "User Host"
        Me.XrLabel27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel26
        '
        Me.XrLabel26.BackColor = System.Drawing.Color.Orange
        Me.XrLabel26.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 138.1667!)
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel26.SizeF = New System.Drawing.SizeF(825.0!, 4.666656!)
        Me.XrLabel26.StylePriority.UseBackColor = False
        '
        'XrLabel25
        '
        Me.XrLabel25.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel25.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel25.ForeColor = System.Drawing.Color.White
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 114.1666!)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(143.6667!, 22.99999!)
        Me.XrLabel25.StylePriority.UseBackColor = False
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.StylePriority.UseForeColor = False
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        Me.XrLabel25.Text = "User Name"
        Me.XrLabel25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLine4
        '
        Me.XrLine4.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Double
        Me.XrLine4.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(3.500004!, 105.3333!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(811.0!, 4.33329!)
        Me.XrLine4.StylePriority.UseBorderDashStyle = False
        Me.XrLine4.StylePriority.UseForeColor = False
        '
        'LogoPageHeader
        '
        Me.LogoPageHeader.Image = CType(resources.GetObject("LogoPageHeader.Image"), System.Drawing.Image)
        Me.LogoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(716.3126!, 49.50014!)
        Me.LogoPageHeader.Name = "LogoPageHeader"
        Me.LogoPageHeader.SizeF = New System.Drawing.SizeF(62.41681!, 53.33322!)
        Me.LogoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLabel30
        '
        Me.XrLabel30.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel30.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel30.ForeColor = System.Drawing.Color.White
        Me.XrLabel30.LocationFloat = New DevExpress.Utils.PointFloat(557.2294!, 114.1666!)
        Me.XrLabel30.Name = "XrLabel30"
        Me.XrLabel30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel30.SizeF = New System.Drawing.SizeF(128.9373!, 23.0!)
        Me.XrLabel30.StylePriority.UseBackColor = False
        Me.XrLabel30.StylePriority.UseFont = False
        Me.XrLabel30.StylePriority.UseForeColor = False
        Me.XrLabel30.StylePriority.UseTextAlignment = False
        Me.XrLabel30.Text = "Object Name"
        Me.XrLabel30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'cTxtPageState
        '
        Me.cTxtPageState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtPageState.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPageState.LocationFloat = New DevExpress.Utils.PointFloat(2.500001!, 72.66695!)
        Me.cTxtPageState.Name = "cTxtPageState"
        Me.cTxtPageState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtPageState.SizeF = New System.Drawing.SizeF(364.6668!, 11.66667!)
        Me.cTxtPageState.StylePriority.UseBackColor = False
        Me.cTxtPageState.StylePriority.UseFont = False
        Me.cTxtPageState.StylePriority.UseTextAlignment = False
        Me.cTxtPageState.Text = "cTxtPageState"
        Me.cTxtPageState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtPageRptPinCity
        '
        Me.cTxtPageRptPinCity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtPageRptPinCity.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPageRptPinCity.LocationFloat = New DevExpress.Utils.PointFloat(2.500001!, 58.50014!)
        Me.cTxtPageRptPinCity.Name = "cTxtPageRptPinCity"
        Me.cTxtPageRptPinCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtPageRptPinCity.SizeF = New System.Drawing.SizeF(364.6668!, 12.66666!)
        Me.cTxtPageRptPinCity.StylePriority.UseBackColor = False
        Me.cTxtPageRptPinCity.StylePriority.UseFont = False
        Me.cTxtPageRptPinCity.StylePriority.UseTextAlignment = False
        Me.cTxtPageRptPinCity.Text = "cTxtPageRptPinCity"
        Me.cTxtPageRptPinCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtPageRptAdress123
        '
        Me.cTxtPageRptAdress123.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtPageRptAdress123.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPageRptAdress123.LocationFloat = New DevExpress.Utils.PointFloat(2.500001!, 44.5002!)
        Me.cTxtPageRptAdress123.Name = "cTxtPageRptAdress123"
        Me.cTxtPageRptAdress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtPageRptAdress123.SizeF = New System.Drawing.SizeF(364.6668!, 11.66667!)
        Me.cTxtPageRptAdress123.StylePriority.UseBackColor = False
        Me.cTxtPageRptAdress123.StylePriority.UseFont = False
        Me.cTxtPageRptAdress123.StylePriority.UseTextAlignment = False
        Me.cTxtPageRptAdress123.Text = "cTxtPageRptAdress123"
        Me.cTxtPageRptAdress123.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLine2
        '
        Me.XrLine2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dash
        Me.XrLine2.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(2.5!, 35.83672!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(812.0!, 5.330139!)
        Me.XrLine2.StylePriority.UseBorderDashStyle = False
        Me.XrLine2.StylePriority.UseForeColor = False
        '
        'cTxtPageComapnyName
        '
        Me.cTxtPageComapnyName.BackColor = System.Drawing.Color.White
        Me.cTxtPageComapnyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtPageComapnyName.ForeColor = System.Drawing.Color.Orchid
        Me.cTxtPageComapnyName.LocationFloat = New DevExpress.Utils.PointFloat(2.500001!, 19.00007!)
        Me.cTxtPageComapnyName.Name = "cTxtPageComapnyName"
        Me.cTxtPageComapnyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.cTxtPageComapnyName.SizeF = New System.Drawing.SizeF(638.1668!, 12.83666!)
        Me.cTxtPageComapnyName.StylePriority.UseBackColor = False
        Me.cTxtPageComapnyName.StylePriority.UseFont = False
        Me.cTxtPageComapnyName.StylePriority.UseForeColor = False
        Me.cTxtPageComapnyName.StylePriority.UsePadding = False
        Me.cTxtPageComapnyName.StylePriority.UseTextAlignment = False
        Me.cTxtPageComapnyName.Text = "cTxtPageComapnyName"
        Me.cTxtPageComapnyName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(771.5!, 2.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(50.0!, 14.33334!)
        Me.XrPageInfo3.StylePriority.UseFont = False
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        Me.XrPageInfo3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(713.3961!, 2.0!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(54.83337!, 14.33334!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = "Page No:"
        '
        'XrLabel14
        '
        Me.XrLabel14.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(328.8369!, 2.0!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(69.32993!, 14.33334!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.Text = "Run Time:"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo1.Format = "{0:dd/MM/yyyy}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(62.0!, 2.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(60.83332!, 14.33334!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel31
        '
        Me.XrLabel31.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel31.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel31.ForeColor = System.Drawing.Color.White
        Me.XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(687.1667!, 114.1667!)
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel31.SizeF = New System.Drawing.SizeF(137.8333!, 22.99999!)
        Me.XrLabel31.StylePriority.UseBackColor = False
        Me.XrLabel31.StylePriority.UseFont = False
        Me.XrLabel31.StylePriority.UseForeColor = False
        Me.XrLabel31.StylePriority.UseTextAlignment = False
        Me.XrLabel31.Text = "Grantee"
        Me.XrLabel31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPageInfo5
        '
        Me.XrPageInfo5.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo5.Format = "{0:HH:mm:ss tt}{0}"
        Me.XrPageInfo5.LocationFloat = New DevExpress.Utils.PointFloat(405.5001!, 2.666677!)
        Me.XrPageInfo5.Name = "XrPageInfo5"
        Me.XrPageInfo5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo5.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo5.SizeF = New System.Drawing.SizeF(63.33334!, 14.66667!)
        Me.XrPageInfo5.StylePriority.UseFont = False
        Me.XrPageInfo5.StylePriority.UseTextAlignment = False
        Me.XrPageInfo5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo2.Format = "{0:HH:mm:ss tt}{0}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(405.5001!, 2.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(63.33334!, 14.66667!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        Me.XrPageInfo2.StylePriority.UseTextAlignment = False
        Me.XrPageInfo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel13
        '
        Me.XrLabel13.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 1.999995!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(58.0!, 14.33334!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.Text = "Run Date:"
        '
        'RptUtiOracleAudit
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader})
        Me.Margins = New System.Drawing.Printing.Margins(13, 12, 5, 13)
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "13.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptPinCity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptAdress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents cTxtReportComapnyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo6 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo4 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents LogoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DtFromDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DtTodate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents LogoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLabel30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageRptPinCity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageRptAdress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents cTxtPageComapnyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellUserName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellUserHost As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellTimeStamp As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellActivity As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellObjectName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellGrantee As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrPageInfo5 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
End Class
