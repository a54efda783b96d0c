' Lays out a landscape DevExpress report on 1100 by 850 pages. The report header prints the
' company name, address, state and city lines, the run date and time, the page and report numbers,
' a logo, and a rounded grey strip of column headings. On later pages the page header repeats a
' shorter version of this with its own copy of the heading strip. The detail band prints one
' seven-cell table row per record under those headings. The report footer holds a total-records
' caption.
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class Reportutirptfatca
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call, and only if the designer
        ' created one; the finalizer path skips it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the report's bands and controls are released even
        ' when there is no container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reportutirptfatca))
        Dim ShapeRectangle1 As DevExpress.XtraPrinting.Shape.ShapeRectangle = New DevExpress.XtraPrinting.Shape.ShapeRectangle()
        Dim ShapeRectangle2 As DevExpress.XtraPrinting.Shape.ShapeRectangle = New DevExpress.XtraPrinting.Shape.ShapeRectangle()
        Dim ShapeRectangle3 As DevExpress.XtraPrinting.Shape.ShapeRectangle = New DevExpress.XtraPrinting.Shape.ShapeRectangle()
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
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportPanel = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape2 = New DevExpress.XtraReports.UI.XRShape()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.LogoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape1 = New DevExpress.XtraReports.UI.XRShape()
        Me.pagepanel = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.LogoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPagePageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtPageRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape3 = New DevExpress.XtraReports.UI.XRShape()
        Me.ctxtTotal = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 27.08333!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(974.875!, 18.0!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell1.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.StylePriority.UsePadding = False
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.5197506675751271R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanGrow = False
        Me.XrTableCell2.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.StylePriority.UsePadding = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 1.032809419313848R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.StylePriority.UsePadding = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 1.0328085114673882R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 1.0328096412796794R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.StylePriority.UsePadding = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.6294861680308073R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.StylePriority.UsePadding = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.6311615901467658R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.StylePriority.UsePadding = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.7148400561413437R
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
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo3, Me.XrLabel3, Me.XrPageInfo2, Me.ntxtReportRepNo, Me.ReportPanel, Me.ctxtReportNo, Me.XrLabel6, Me.XrPageInfo1, Me.LogoReportHeader, Me.ctxtCityPinCode, Me.ctxtState, Me.ctxtReportCompanyName, Me.ctxtAddress123, Me.XrLabel4, Me.ctxtReportHeader})
        Me.ReportHeader.HeightF = 226.0417!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(549.875!, 23.43747!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.XrPageInfo3.StylePriority.UseFont = False
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel3.CanGrow = False
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(3.000005!, 23.43747!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Run Date : "
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo2.Format = "{0:hh:mm:ss tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(289.6667!, 23.43747!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(740.2912!, 23.43747!)
        Me.ntxtReportRepNo.Name = "ntxtReportRepNo"
        Me.ntxtReportRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtReportRepNo.StylePriority.UseFont = False
        Me.ntxtReportRepNo.Text = "ntxtReportRepNo"
        '
        'ReportPanel
        '
        Me.ReportPanel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel7, Me.XrLabel2, Me.XrLabel1, Me.XrRptlbl4, Me.XrLabel8, Me.XrLabel16, Me.XrRptlbl7, Me.XrShape2})
        Me.ReportPanel.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 173.5416!)
        Me.ReportPanel.Name = "ReportPanel"
        Me.ReportPanel.SizeF = New System.Drawing.SizeF(974.8751!, 46.66667!)
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel7.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(90.58317!, 3.999954!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(180.0!, 36.83333!)
        Me.XrLabel7.StylePriority.UseBackColor = False
        Me.XrLabel7.StylePriority.UseBorderColor = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "1st Holder name"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel2.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(270.5832!, 4.000092!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(180.0!, 36.83331!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseBorders = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "2nd Holder Name"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel1.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(4.999749!, 4.000015!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(85.58342!, 36.83333!)
        Me.XrLabel1.StylePriority.UseBackColor = False
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseBorders = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "Client Code"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl4
        '
        Me.XrRptlbl4.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl4.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl4.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrRptlbl4.LocationFloat = New DevExpress.Utils.PointFloat(450.5831!, 4.000092!)
        Me.XrRptlbl4.Name = "XrRptlbl4"
        Me.XrRptlbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl4.SizeF = New System.Drawing.SizeF(180.0!, 36.83331!)
        Me.XrRptlbl4.StylePriority.UseBackColor = False
        Me.XrRptlbl4.StylePriority.UseBorderColor = False
        Me.XrRptlbl4.StylePriority.UseBorders = False
        Me.XrRptlbl4.StylePriority.UseFont = False
        Me.XrRptlbl4.StylePriority.UseTextAlignment = False
        Me.XrRptlbl4.Text = "3nd Holder Name"
        Me.XrRptlbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel8.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(630.5831!, 4.000076!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(109.7081!, 36.83331!)
        Me.XrLabel8.StylePriority.UseBackColor = False
        Me.XrLabel8.StylePriority.UseBorderColor = False
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "1st Holder Birth Place"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel16
        '
        Me.XrLabel16.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel16.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel16.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(740.5831!, 3.999939!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(109.7081!, 36.83336!)
        Me.XrLabel16.StylePriority.UseBackColor = False
        Me.XrLabel16.StylePriority.UseBorderColor = False
        Me.XrLabel16.StylePriority.UseBorders = False
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "2nd Holder Birth Place"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl7
        '
        Me.XrRptlbl7.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl7.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl7.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrRptlbl7.LocationFloat = New DevExpress.Utils.PointFloat(850.2912!, 4.000092!)
        Me.XrRptlbl7.Name = "XrRptlbl7"
        Me.XrRptlbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl7.SizeF = New System.Drawing.SizeF(114.5839!, 36.83334!)
        Me.XrRptlbl7.StylePriority.UseBackColor = False
        Me.XrRptlbl7.StylePriority.UseBorderColor = False
        Me.XrRptlbl7.StylePriority.UseBorders = False
        Me.XrRptlbl7.StylePriority.UseFont = False
        Me.XrRptlbl7.StylePriority.UseTextAlignment = False
        Me.XrRptlbl7.Text = "3nd Holder Birth Place"
        Me.XrRptlbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrShape2
        '
        Me.XrShape2.BackColor = System.Drawing.Color.LightGray
        Me.XrShape2.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape2.BorderWidth = 1.0!
        Me.XrShape2.LocationFloat = New DevExpress.Utils.PointFloat(3.000005!, 1.999969!)
        Me.XrShape2.Name = "XrShape2"
        ShapeRectangle1.Fillet = 20
        Me.XrShape2.Shape = ShapeRectangle1
        Me.XrShape2.SizeF = New System.Drawing.SizeF(967.7078!, 40.17!)
        Me.XrShape2.StylePriority.UseBackColor = False
        Me.XrShape2.StylePriority.UseBorderColor = False
        Me.XrShape2.StylePriority.UseBorders = False
        Me.XrShape2.StylePriority.UseBorderWidth = False
        '
        'ctxtReportNo
        '
        Me.ctxtReportNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportNo.CanGrow = False
        Me.ctxtReportNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(687.6245!, 23.43747!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = "Report : "
        '
        'XrLabel6
        '
        Me.XrLabel6.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel6.CanGrow = False
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(489.875!, 23.43747!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel6.StylePriority.UseBorderColor = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "Page No. :"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrPageInfo1.Format = "{0:dd/MM/yyyy}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(63.00001!, 23.43747!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        '
        'LogoReportHeader
        '
        Me.LogoReportHeader.Image = CType(resources.GetObject("LogoReportHeader.Image"), System.Drawing.Image)
        Me.LogoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(896.8751!, 18.77077!)
        Me.LogoReportHeader.Name = "LogoReportHeader"
        Me.LogoReportHeader.SizeF = New System.Drawing.SizeF(68.0!, 56.00002!)
        Me.LogoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 101.9791!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(913.7921!, 14.99999!)
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        '
        'ctxtState
        '
        Me.ctxtState.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 116.9791!)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(913.7921!, 15.0!)
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.Text = "ctxtState"
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 51.7708!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(864.8337!, 23.0!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 86.97909!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(913.7921!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        '
        'XrLabel4
        '
        Me.XrLabel4.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel4.CanGrow = False
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(229.6667!, 23.43747!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel4.StylePriority.UseBorderColor = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "Run Time :"
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 142.3958!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(913.7921!, 18.00002!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "ctxtReportHeader"
        '
        'XrShape1
        '
        Me.XrShape1.BackColor = System.Drawing.Color.LightGray
        Me.XrShape1.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape1.BorderWidth = 1.0!
        Me.XrShape1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrShape1.Name = "XrShape1"
        ShapeRectangle2.Fillet = 20
        Me.XrShape1.Shape = ShapeRectangle2
        Me.XrShape1.SizeF = New System.Drawing.SizeF(970.7078!, 46.66669!)
        Me.XrShape1.StylePriority.UseBackColor = False
        Me.XrShape1.StylePriority.UseBorderColor = False
        Me.XrShape1.StylePriority.UseBorders = False
        Me.XrShape1.StylePriority.UseBorderWidth = False
        '
        'pagepanel
        '
        Me.pagepanel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel5, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel12, Me.XrLabel13, Me.XrLabel14, Me.XrShape1})
        Me.pagepanel.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 89.16664!)
        Me.pagepanel.Name = "pagepanel"
        Me.pagepanel.SizeF = New System.Drawing.SizeF(974.8751!, 50.0!)
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel5.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(90.58317!, 3.999954!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(180.0!, 36.83333!)
        Me.XrLabel5.StylePriority.UseBackColor = False
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseBorders = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "1st Holder name"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel9
        '
        Me.XrLabel9.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel9.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(270.5832!, 4.000092!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(180.0!, 36.83331!)
        Me.XrLabel9.StylePriority.UseBackColor = False
        Me.XrLabel9.StylePriority.UseBorderColor = False
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "2nd Holder Name"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel10.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel10.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(4.999749!, 4.000015!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(85.58342!, 36.83333!)
        Me.XrLabel10.StylePriority.UseBackColor = False
        Me.XrLabel10.StylePriority.UseBorderColor = False
        Me.XrLabel10.StylePriority.UseBorders = False
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "Client Code"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel11
        '
        Me.XrLabel11.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel11.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(450.5831!, 4.000092!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(180.0!, 36.83331!)
        Me.XrLabel11.StylePriority.UseBackColor = False
        Me.XrLabel11.StylePriority.UseBorderColor = False
        Me.XrLabel11.StylePriority.UseBorders = False
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "3nd Holder Name"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel12
        '
        Me.XrLabel12.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel12.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(630.5831!, 4.000092!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(110.0!, 36.83331!)
        Me.XrLabel12.StylePriority.UseBackColor = False
        Me.XrLabel12.StylePriority.UseBorderColor = False
        Me.XrLabel12.StylePriority.UseBorders = False
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "1st Holder Birth Place"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel13
        '
        Me.XrLabel13.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel13.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel13.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(740.2912!, 3.999964!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(110.0!, 36.83334!)
        Me.XrLabel13.StylePriority.UseBackColor = False
        Me.XrLabel13.StylePriority.UseBorderColor = False
        Me.XrLabel13.StylePriority.UseBorders = False
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "2nd Holder Birth Place"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel14
        '
        Me.XrLabel14.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel14.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel14.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(850.2912!, 4.000092!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(114.5839!, 36.83334!)
        Me.XrLabel14.StylePriority.UseBackColor = False
        Me.XrLabel14.StylePriority.UseBorderColor = False
        Me.XrLabel14.StylePriority.UseBorders = False
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "3nd Holder Birth Place"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel15, Me.ctxtPageHeader, Me.ctxtPageRunTime, Me.LogoPageHeader, Me.ntxtPagePageno, Me.ctxtPageCompanyName, Me.ctxtPagePageNo, Me.ntxtPageRunTime, Me.ntxtPageRepNo, Me.dtxtPageRunDate, Me.ctxtPageRunDate, Me.pagepanel})
        Me.PageHeader.HeightF = 144.375!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'XrLabel15
        '
        Me.XrLabel15.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel15.CanGrow = False
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(598.8338!, 10.33338!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel15.StylePriority.UseBorderColor = False
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.Text = "Report : "
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 60.33338!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(880.6671!, 17.99999!)
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = "ctxtPageHeader"
        '
        'ctxtPageRunTime
        '
        Me.ctxtPageRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPageRunTime.CanGrow = False
        Me.ctxtPageRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(198.5417!, 10.33338!)
        Me.ctxtPageRunTime.Name = "ctxtPageRunTime"
        Me.ctxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPageRunTime.StylePriority.UseBorderColor = False
        Me.ctxtPageRunTime.StylePriority.UseFont = False
        Me.ctxtPageRunTime.Text = "Run Time :"
        '
        'LogoPageHeader
        '
        Me.LogoPageHeader.Image = CType(resources.GetObject("LogoPageHeader.Image"), System.Drawing.Image)
        Me.LogoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(896.8751!, 2.333355!)
        Me.LogoPageHeader.Name = "LogoPageHeader"
        Me.LogoPageHeader.SizeF = New System.Drawing.SizeF(68.0!, 56.00002!)
        Me.LogoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(451.0416!, 10.33338!)
        Me.ntxtPagePageno.Name = "ntxtPagePageno"
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 35.33338!)
        Me.ctxtPageCompanyName.Name = "ctxtPageCompanyName"
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(880.6671!, 23.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = "ctxtPageCompanyName"
        '
        'ctxtPagePageNo
        '
        Me.ctxtPagePageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageNo.CanGrow = False
        Me.ctxtPagePageNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(391.0416!, 10.33338!)
        Me.ctxtPagePageNo.Name = "ctxtPagePageNo"
        Me.ctxtPagePageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageNo.StylePriority.UseBorderColor = False
        Me.ctxtPagePageNo.StylePriority.UseFont = False
        Me.ctxtPagePageNo.Text = "Page No. :"
        '
        'ntxtPageRunTime
        '
        Me.ntxtPageRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPageRunTime.Format = "{0:hh:mm:ss tt}"
        Me.ntxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(258.5417!, 10.33338!)
        Me.ntxtPageRunTime.Name = "ntxtPageRunTime"
        Me.ntxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtPageRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtPageRunTime.StylePriority.UseFont = False
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(651.5004!, 10.00001!)
        Me.ntxtPageRepNo.Name = "ntxtPageRepNo"
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = "ntxtPageRepNo"
        '
        'dtxtPageRunDate
        '
        Me.dtxtPageRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtPageRunDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(63.04156!, 10.33338!)
        Me.dtxtPageRunDate.Name = "dtxtPageRunDate"
        Me.dtxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtPageRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtPageRunDate.StylePriority.UseFont = False
        '
        'ctxtPageRunDate
        '
        Me.ctxtPageRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(2.87482!, 10.33338!)
        Me.ctxtPageRunDate.Name = "ctxtPageRunDate"
        Me.ctxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.16665!)
        Me.ctxtPageRunDate.StylePriority.UseFont = False
        Me.ctxtPageRunDate.Text = "Run Date"
        '
        'XrShape3
        '
        Me.XrShape3.BackColor = System.Drawing.Color.LightGray
        Me.XrShape3.LocationFloat = New DevExpress.Utils.PointFloat(1.09671!, 9.000047!)
        Me.XrShape3.Name = "XrShape3"
        ShapeRectangle3.Fillet = 20
        Me.XrShape3.Shape = ShapeRectangle3
        Me.XrShape3.SizeF = New System.Drawing.SizeF(270.7636!, 23.16671!)
        Me.XrShape3.StylePriority.UseBackColor = False
        '
        'ctxtTotal
        '
        Me.ctxtTotal.BackColor = System.Drawing.Color.LightGray
        Me.ctxtTotal.BorderColor = System.Drawing.Color.Maroon
        Me.ctxtTotal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(4.999749!, 10.00001!)
        Me.ctxtTotal.Name = "ctxtTotal"
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(246.7636!, 20.0!)
        Me.ctxtTotal.StylePriority.UseBackColor = False
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.Text = "Total No. Of  Records"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtTotal, Me.XrShape3})
        Me.ReportFooter.HeightF = 42.70833!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'Reportutirptfatca
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(71, 26, 0, 100)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Version = "12.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' The detail band is printed once per data row and holds only XrTable1, so its 27-unit height
    ''' sets the row spacing.
    ''' </summary>
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    ''' <summary>
    ''' The report margins give a top margin of 0 and this band is 0 high, so the report header
    ''' starts at the page edge.
    ''' </summary>
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents pagepanel As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrShape1 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The format hh:mm:ss tt gives a 12-hour time with an AM/PM marker; ntxtPageRunTime uses the
    ''' same format.
    ''' </summary>
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ntxtReportRepNo As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The heading strip printed on the first page. Its label edges (5, 90.58, 270.58, 450.58,
    ''' 630.58, 740.58, 850.29) line up with the XrTable1 cell boundaries, so any change here must
    ''' also be made in pagepanel and in the cell weights.
    ''' </summary>
    Friend WithEvents ReportPanel As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrShape2 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents ctxtReportNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The format dd/MM/yyyy puts the day first; dtxtPageRunDate in the page header uses the same
    ''' format.
    ''' </summary>
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents LogoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ctxtCityPinCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtAddress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' PrintOn is NotWithReportHeader, so this header is left off the page that carries the report
    ''' header.
    ''' </summary>
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageRunTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ntxtPagePageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPagePageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPageRunTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ntxtPageRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtPageRunDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageRunDate As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' The cell widths are the table width of 974.875 split in proportion to the cell weights,
    ''' which total about 5.594. For example, cell 1 gets 974.875 × 0.5198 / 5.594 ≈ 90.6, matching
    ''' the Client Code heading, which runs from 5 to 90.58. Cells 2 to 4 get about 180 each,
    ''' matching the holder-name headings.
    ''' </summary>
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrShape3 As DevExpress.XtraReports.UI.XRShape
    ''' <summary>
    ''' The caption text is fixed and CanGrow is False. It sits inside the rounded XrShape3 drawn in
    ''' the footer.
    ''' </summary>
    Friend WithEvents ctxtTotal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
End Class
