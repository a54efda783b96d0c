<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptUserGroupProfile
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptUserGroupProfile))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellGroupID = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellMenuName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCellRights = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelRHUserID = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelRHReportID = New DevExpress.XtraReports.UI.XRLabel()
        Me.LogoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtRptState = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtRptAdress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.cTxtReportComapnyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo6 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo5 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo4 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.cTxtRptPinCity = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.cTxtPageState = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtPageRptPinCity = New DevExpress.XtraReports.UI.XRLabel()
        Me.cTxtPageRptAdress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo7 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.cTxtPageComapnyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelReportID = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelUserID = New DevExpress.XtraReports.UI.XRLabel()
        Me.LogoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XRLABELGroupID = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelGroupName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 24.16667!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.EvenStyleName = "XrControlStyle1"
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(824.8751!, 24.16667!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellGroupID, Me.XrTableCellMenuName, Me.XrTableCellRights})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCellGroupID
        '
        Me.XrTableCellGroupID.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCellGroupID.Name = "XrTableCellGroupID"
        Me.XrTableCellGroupID.StylePriority.UseFont = False
        Me.XrTableCellGroupID.StylePriority.UseTextAlignment = False
        Me.XrTableCellGroupID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCellGroupID.Weight = 0.54568903331048668R
        '
        'XrTableCellMenuName
        '
        Me.XrTableCellMenuName.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCellMenuName.Name = "XrTableCellMenuName"
        Me.XrTableCellMenuName.StylePriority.UseFont = False
        Me.XrTableCellMenuName.StylePriority.UseTextAlignment = False
        Me.XrTableCellMenuName.Text = "XrTableCellMenuName"
        Me.XrTableCellMenuName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCellMenuName.Weight = 1.4081673930703729R
        '
        'XrTableCellRights
        '
        Me.XrTableCellRights.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCellRights.Name = "XrTableCellRights"
        Me.XrTableCellRights.StylePriority.UseFont = False
        Me.XrTableCellRights.StylePriority.UseTextAlignment = False
        Me.XrTableCellRights.Text = "XrTableCellRights"
        Me.XrTableCellRights.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCellRights.Weight = 1.0461435736191405R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 9.166667!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 12.5!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.XrLabel3, Me.XrLabel22, Me.XrLabel24, Me.XrLabelRHUserID, Me.XrLabel6, Me.XrLabel12, Me.XrLabelRHReportID, Me.LogoReportHeader, Me.XrLabel25, Me.cTxtRptState, Me.cTxtRptAdress123, Me.XrLine1, Me.cTxtReportComapnyName, Me.XrPageInfo6, Me.XrLabel8, Me.XrPageInfo5, Me.XrLabel4, Me.XrPageInfo4, Me.cTxtRptPinCity, Me.XrLabel1})
        Me.ReportHeader.HeightF = 156.9998!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLine3
        '
        Me.XrLine3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Double
        Me.XrLine3.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 113.5!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(823.0833!, 5.666656!)
        Me.XrLine3.StylePriority.UseBorderDashStyle = False
        Me.XrLine3.StylePriority.UseForeColor = False
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1.75002!, 1.275539E-05!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(60.0!, 14.66667!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Printed By"
        '
        'XrLabel22
        '
        Me.XrLabel22.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel22.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel22.ForeColor = System.Drawing.Color.White
        Me.XrLabel22.LocationFloat = New DevExpress.Utils.PointFloat(0.8750305!, 124.2499!)
        Me.XrLabel22.Name = "XrLabel22"
        Me.XrLabel22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel22.SizeF = New System.Drawing.SizeF(149.1667!, 23.58334!)
        Me.XrLabel22.StylePriority.UseBackColor = False
        Me.XrLabel22.StylePriority.UseFont = False
        Me.XrLabel22.StylePriority.UseForeColor = False
        Me.XrLabel22.StylePriority.UseTextAlignment = False
        Me.XrLabel22.Text = "Group ID"
        Me.XrLabel22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel24
        '
        Me.XrLabel24.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel24.BorderColor = System.Drawing.Color.White
        Me.XrLabel24.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel24.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel24.ForeColor = System.Drawing.Color.White
        Me.XrLabel24.LocationFloat = New DevExpress.Utils.PointFloat(150.0417!, 124.2499!)
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.SizeF = New System.Drawing.SizeF(387.1874!, 23.58334!)
        Me.XrLabel24.StylePriority.UseBackColor = False
        Me.XrLabel24.StylePriority.UseBorderColor = False
        Me.XrLabel24.StylePriority.UseBorders = False
        Me.XrLabel24.StylePriority.UseFont = False
        Me.XrLabel24.StylePriority.UseForeColor = False
        Me.XrLabel24.StylePriority.UseTextAlignment = False
        Me.XrLabel24.Text = "Group Name"
        Me.XrLabel24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabelRHUserID
        '
        Me.XrLabelRHUserID.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabelRHUserID.LocationFloat = New DevExpress.Utils.PointFloat(564.0001!, 94.8333!)
        Me.XrLabelRHUserID.Name = "XrLabelRHUserID"
        Me.XrLabelRHUserID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelRHUserID.SizeF = New System.Drawing.SizeF(136.875!, 14.66669!)
        Me.XrLabelRHUserID.StylePriority.UseFont = False
        Me.XrLabelRHUserID.StylePriority.UseTextAlignment = False
        Me.XrLabelRHUserID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(1.750094!, 94.8333!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(122.7813!, 14.66667!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Report ID :"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(448.0105!, 94.8333!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(105.6563!, 14.66667!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "Printed By :"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabelRHReportID
        '
        Me.XrLabelRHReportID.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabelRHReportID.LocationFloat = New DevExpress.Utils.PointFloat(139.6561!, 94.8333!)
        Me.XrLabelRHReportID.Name = "XrLabelRHReportID"
        Me.XrLabelRHReportID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelRHReportID.SizeF = New System.Drawing.SizeF(269.1668!, 14.66667!)
        Me.XrLabelRHReportID.StylePriority.UseFont = False
        Me.XrLabelRHReportID.StylePriority.UseTextAlignment = False
        Me.XrLabelRHReportID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LogoReportHeader
        '
        Me.LogoReportHeader.Image = CType(resources.GetObject("LogoReportHeader.Image"), System.Drawing.Image)
        Me.LogoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(730.8751!, 64.33321!)
        Me.LogoReportHeader.Name = "LogoReportHeader"
        Me.LogoReportHeader.SizeF = New System.Drawing.SizeF(63.33337!, 45.16676!)
        Me.LogoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLabel25
        '
        Me.XrLabel25.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel25.BorderColor = System.Drawing.Color.White
        Me.XrLabel25.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel25.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel25.ForeColor = System.Drawing.Color.White
        Me.XrLabel25.LocationFloat = New DevExpress.Utils.PointFloat(537.2291!, 124.2499!)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.SizeF = New System.Drawing.SizeF(288.8958!, 23.58334!)
        Me.XrLabel25.StylePriority.UseBackColor = False
        Me.XrLabel25.StylePriority.UseBorderColor = False
        Me.XrLabel25.StylePriority.UseBorders = False
        Me.XrLabel25.StylePriority.UseFont = False
        Me.XrLabel25.StylePriority.UseForeColor = False
        Me.XrLabel25.StylePriority.UseTextAlignment = False
        Me.XrLabel25.Text = "ModifiedDate"
        Me.XrLabel25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'cTxtRptState
        '
        Me.cTxtRptState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtRptState.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtRptState.LocationFloat = New DevExpress.Utils.PointFloat(0.8750305!, 78.66669!)
        Me.cTxtRptState.Name = "cTxtRptState"
        Me.cTxtRptState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtRptState.SizeF = New System.Drawing.SizeF(374.6668!, 13.0!)
        Me.cTxtRptState.StylePriority.UseBackColor = False
        Me.cTxtRptState.StylePriority.UseFont = False
        Me.cTxtRptState.StylePriority.UseTextAlignment = False
        Me.cTxtRptState.Text = "State-City"
        Me.cTxtRptState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtRptAdress123
        '
        Me.cTxtRptAdress123.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtRptAdress123.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtRptAdress123.LocationFloat = New DevExpress.Utils.PointFloat(0.8750305!, 50.49994!)
        Me.cTxtRptAdress123.Name = "cTxtRptAdress123"
        Me.cTxtRptAdress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtRptAdress123.SizeF = New System.Drawing.SizeF(374.6668!, 13.0!)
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
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(1.625102!, 37.00332!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(824.125!, 8.666668!)
        Me.XrLine1.StylePriority.UseBorderDashStyle = False
        Me.XrLine1.StylePriority.UseForeColor = False
        '
        'cTxtReportComapnyName
        '
        Me.cTxtReportComapnyName.BackColor = System.Drawing.Color.White
        Me.cTxtReportComapnyName.Font = New DevExpress.Drawing.DXFont("Tahoma", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtReportComapnyName.ForeColor = System.Drawing.Color.Orchid
        Me.cTxtReportComapnyName.LocationFloat = New DevExpress.Utils.PointFloat(0.8750305!, 16.83333!)
        Me.cTxtReportComapnyName.Name = "cTxtReportComapnyName"
        Me.cTxtReportComapnyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.cTxtReportComapnyName.SizeF = New System.Drawing.SizeF(648.1668!, 16.17!)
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
        Me.XrPageInfo6.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo6.LocationFloat = New DevExpress.Utils.PointFloat(766.1249!, 9.179115E-06!)
        Me.XrPageInfo6.Name = "XrPageInfo6"
        Me.XrPageInfo6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo6.SizeF = New System.Drawing.SizeF(60.0!, 14.66667!)
        Me.XrPageInfo6.StylePriority.UseFont = False
        Me.XrPageInfo6.StylePriority.UseTextAlignment = False
        Me.XrPageInfo6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(710.875!, 5.125999E-06!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(54.0!, 14.66667!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.Text = "Page of "
        '
        'XrPageInfo5
        '
        Me.XrPageInfo5.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo5.Format = "{0:MM/dd/yyyy  hh:mm:ss tt}"
        Me.XrPageInfo5.LocationFloat = New DevExpress.Utils.PointFloat(448.6667!, 1.323223E-05!)
        Me.XrPageInfo5.Name = "XrPageInfo5"
        Me.XrPageInfo5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo5.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo5.SizeF = New System.Drawing.SizeF(63.33334!, 14.66667!)
        Me.XrPageInfo5.StylePriority.UseFont = False
        Me.XrPageInfo5.StylePriority.UseTextAlignment = False
        Me.XrPageInfo5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(386.8333!, 1.323223E-05!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(59.83!, 14.66667!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "Printed on"
        '
        'XrPageInfo4
        '
        Me.XrPageInfo4.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo4.Format = "{0:MM/dd/yyyy  hh:mm:ss tt}"
        Me.XrPageInfo4.LocationFloat = New DevExpress.Utils.PointFloat(65.18762!, 0.0!)
        Me.XrPageInfo4.Name = "XrPageInfo4"
        Me.XrPageInfo4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo4.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo4.SizeF = New System.Drawing.SizeF(60.0!, 14.66667!)
        Me.XrPageInfo4.StylePriority.UseFont = False
        Me.XrPageInfo4.StylePriority.UseTextAlignment = False
        Me.XrPageInfo4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtRptPinCity
        '
        Me.cTxtRptPinCity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtRptPinCity.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtRptPinCity.LocationFloat = New DevExpress.Utils.PointFloat(0.8750305!, 64.49989!)
        Me.cTxtRptPinCity.Name = "cTxtRptPinCity"
        Me.cTxtRptPinCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtRptPinCity.SizeF = New System.Drawing.SizeF(374.6668!, 12.99999!)
        Me.cTxtRptPinCity.StylePriority.UseBackColor = False
        Me.cTxtRptPinCity.StylePriority.UseFont = False
        Me.cTxtRptPinCity.StylePriority.UseTextAlignment = False
        Me.cTxtRptPinCity.Text = "cTxtRptPinCity"
        Me.cTxtRptPinCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(24, Byte), Integer))
        Me.XrLabel1.BorderColor = System.Drawing.Color.White
        Me.XrLabel1.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel1.ForeColor = System.Drawing.Color.White
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.8750305!, 148.8332!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(825.2499!, 8.16658!)
        Me.XrLabel1.StylePriority.UseBackColor = False
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseBorders = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.cTxtPageState, Me.cTxtPageRptPinCity, Me.cTxtPageRptAdress123, Me.XrLine2, Me.XrLabel11, Me.XrPageInfo7, Me.cTxtPageComapnyName, Me.XrLabelReportID, Me.XrLabel16, Me.XrLabel5, Me.XrLabel14, Me.XrLabel7, Me.XrLabel13, Me.XrLabel18, Me.XrLabelUserID, Me.LogoPageHeader, Me.XrLabel2, Me.XrPageInfo2, Me.XrLabel9, Me.XrPageInfo3})
        Me.PageHeader.HeightF = 160.4687!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'cTxtPageState
        '
        Me.cTxtPageState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtPageState.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtPageState.LocationFloat = New DevExpress.Utils.PointFloat(1.093763!, 80.31771!)
        Me.cTxtPageState.Name = "cTxtPageState"
        Me.cTxtPageState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtPageState.SizeF = New System.Drawing.SizeF(374.6668!, 13.0!)
        Me.cTxtPageState.StylePriority.UseBackColor = False
        Me.cTxtPageState.StylePriority.UseFont = False
        Me.cTxtPageState.StylePriority.UseTextAlignment = False
        Me.cTxtPageState.Text = "State-City"
        Me.cTxtPageState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtPageRptPinCity
        '
        Me.cTxtPageRptPinCity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtPageRptPinCity.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtPageRptPinCity.LocationFloat = New DevExpress.Utils.PointFloat(1.093763!, 66.15092!)
        Me.cTxtPageRptPinCity.Name = "cTxtPageRptPinCity"
        Me.cTxtPageRptPinCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtPageRptPinCity.SizeF = New System.Drawing.SizeF(374.6668!, 12.99999!)
        Me.cTxtPageRptPinCity.StylePriority.UseBackColor = False
        Me.cTxtPageRptPinCity.StylePriority.UseFont = False
        Me.cTxtPageRptPinCity.StylePriority.UseTextAlignment = False
        Me.cTxtPageRptPinCity.Text = "cTxtRptPinCity"
        Me.cTxtPageRptPinCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtPageRptAdress123
        '
        Me.cTxtPageRptAdress123.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cTxtPageRptAdress123.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtPageRptAdress123.LocationFloat = New DevExpress.Utils.PointFloat(1.093763!, 52.15096!)
        Me.cTxtPageRptAdress123.Name = "cTxtPageRptAdress123"
        Me.cTxtPageRptAdress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cTxtPageRptAdress123.SizeF = New System.Drawing.SizeF(374.6668!, 13.0!)
        Me.cTxtPageRptAdress123.StylePriority.UseBackColor = False
        Me.cTxtPageRptAdress123.StylePriority.UseFont = False
        Me.cTxtPageRptAdress123.StylePriority.UseTextAlignment = False
        Me.cTxtPageRptAdress123.Text = "cTxtRptAdress123"
        Me.cTxtPageRptAdress123.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLine2
        '
        Me.XrLine2.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Double
        Me.XrLine2.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 117.0!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(823.0833!, 5.666656!)
        Me.XrLine2.StylePriority.UseBorderDashStyle = False
        Me.XrLine2.StylePriority.UseForeColor = False
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(1.531352!, 0.9999907!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(60.0!, 14.66667!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "Printed By"
        '
        'XrPageInfo7
        '
        Me.XrPageInfo7.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo7.Format = "{0:MM/dd/yyyy  hh:mm:ss tt}"
        Me.XrPageInfo7.LocationFloat = New DevExpress.Utils.PointFloat(64.53135!, 0.9999907!)
        Me.XrPageInfo7.Name = "XrPageInfo7"
        Me.XrPageInfo7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo7.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo7.SizeF = New System.Drawing.SizeF(60.0!, 14.66667!)
        Me.XrPageInfo7.StylePriority.UseFont = False
        Me.XrPageInfo7.StylePriority.UseTextAlignment = False
        Me.XrPageInfo7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'cTxtPageComapnyName
        '
        Me.cTxtPageComapnyName.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.8!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.cTxtPageComapnyName.ForeColor = System.Drawing.Color.Orchid
        Me.cTxtPageComapnyName.LocationFloat = New DevExpress.Utils.PointFloat(0.6562805!, 24.66666!)
        Me.cTxtPageComapnyName.Name = "cTxtPageComapnyName"
        Me.cTxtPageComapnyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.cTxtPageComapnyName.SizeF = New System.Drawing.SizeF(570.6667!, 17.16667!)
        Me.cTxtPageComapnyName.StylePriority.UseFont = False
        Me.cTxtPageComapnyName.StylePriority.UseForeColor = False
        Me.cTxtPageComapnyName.StylePriority.UsePadding = False
        Me.cTxtPageComapnyName.StylePriority.UseTextAlignment = False
        Me.cTxtPageComapnyName.Text = "cTxtReportComapnyName"
        Me.cTxtPageComapnyName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabelReportID
        '
        Me.XrLabelReportID.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabelReportID.LocationFloat = New DevExpress.Utils.PointFloat(139.6561!, 97.0208!)
        Me.XrLabelReportID.Name = "XrLabelReportID"
        Me.XrLabelReportID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelReportID.SizeF = New System.Drawing.SizeF(269.1668!, 14.66667!)
        Me.XrLabelReportID.StylePriority.UseFont = False
        Me.XrLabelReportID.StylePriority.UseTextAlignment = False
        Me.XrLabelReportID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel16
        '
        Me.XrLabel16.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(1.968912!, 97.02077!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(122.5625!, 14.66667!)
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "Report ID :"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel5.ForeColor = System.Drawing.Color.White
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(1.09376!, 127.7188!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(149.1667!, 23.58334!)
        Me.XrLabel5.StylePriority.UseBackColor = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "Group ID"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel14
        '
        Me.XrLabel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(24, Byte), Integer))
        Me.XrLabel14.BorderColor = System.Drawing.Color.White
        Me.XrLabel14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel14.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel14.ForeColor = System.Drawing.Color.White
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(0.9688314!, 152.3021!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(825.3749!, 8.16658!)
        Me.XrLabel14.StylePriority.UseBackColor = False
        Me.XrLabel14.StylePriority.UseBorderColor = False
        Me.XrLabel14.StylePriority.UseBorders = False
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseForeColor = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel7.BorderColor = System.Drawing.Color.White
        Me.XrLabel7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel7.ForeColor = System.Drawing.Color.White
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(150.2605!, 127.7188!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(387.1874!, 23.58334!)
        Me.XrLabel7.StylePriority.UseBackColor = False
        Me.XrLabel7.StylePriority.UseBorderColor = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Group Name"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel13
        '
        Me.XrLabel13.BackColor = System.Drawing.Color.RoyalBlue
        Me.XrLabel13.BorderColor = System.Drawing.Color.White
        Me.XrLabel13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel13.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel13.ForeColor = System.Drawing.Color.White
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(537.4479!, 127.7188!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(288.8958!, 23.58334!)
        Me.XrLabel13.StylePriority.UseBackColor = False
        Me.XrLabel13.StylePriority.UseBorderColor = False
        Me.XrLabel13.StylePriority.UseBorders = False
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseForeColor = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "ModifiedDate"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel18
        '
        Me.XrLabel18.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel18.LocationFloat = New DevExpress.Utils.PointFloat(448.6667!, 97.02078!)
        Me.XrLabel18.Name = "XrLabel18"
        Me.XrLabel18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel18.SizeF = New System.Drawing.SizeF(105.2189!, 14.66667!)
        Me.XrLabel18.StylePriority.UseFont = False
        Me.XrLabel18.StylePriority.UseTextAlignment = False
        Me.XrLabel18.Text = "Printed By :"
        Me.XrLabel18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabelUserID
        '
        Me.XrLabelUserID.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabelUserID.LocationFloat = New DevExpress.Utils.PointFloat(564.2189!, 97.02077!)
        Me.XrLabelUserID.Name = "XrLabelUserID"
        Me.XrLabelUserID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelUserID.SizeF = New System.Drawing.SizeF(136.6563!, 14.6667!)
        Me.XrLabelUserID.StylePriority.UseFont = False
        Me.XrLabelUserID.StylePriority.UseTextAlignment = False
        Me.XrLabelUserID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'LogoPageHeader
        '
        Me.LogoPageHeader.Image = CType(resources.GetObject("LogoPageHeader.Image"), System.Drawing.Image)
        Me.LogoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(730.8751!, 66.52072!)
        Me.LogoPageHeader.Name = "LogoPageHeader"
        Me.LogoPageHeader.SizeF = New System.Drawing.SizeF(63.33337!, 45.16676!)
        Me.LogoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(710.2188!, 1.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(54.0!, 14.66667!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "Page of "
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(765.0939!, 1.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(60.0!, 14.66667!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        Me.XrPageInfo2.StylePriority.UseTextAlignment = False
        Me.XrPageInfo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(386.1771!, 1.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(59.83!, 14.66667!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.Text = "Printed on"
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.Font = New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo3.Format = "{0:MM/dd/yyyy  hh:mm:ss tt}"
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(448.0104!, 1.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(63.33334!, 14.66667!)
        Me.XrPageInfo3.StylePriority.UseFont = False
        Me.XrPageInfo3.StylePriority.UseTextAlignment = False
        Me.XrPageInfo3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XRLABELGroupID, Me.XrLabelGroupName, Me.XrLabel10})
        Me.GroupHeader1.HeightF = 23.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XRLABELGroupID
        '
        Me.XRLABELGroupID.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XRLABELGroupID.LocationFloat = New DevExpress.Utils.PointFloat(1.968912!, 2.99998!)
        Me.XRLABELGroupID.Name = "XRLABELGroupID"
        Me.XRLABELGroupID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XRLABELGroupID.SizeF = New System.Drawing.SizeF(100.0!, 14.66667!)
        Me.XRLABELGroupID.StylePriority.UseFont = False
        Me.XRLABELGroupID.StylePriority.UseTextAlignment = False
        Me.XRLABELGroupID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabelGroupName
        '
        Me.XrLabelGroupName.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabelGroupName.LocationFloat = New DevExpress.Utils.PointFloat(150.0417!, 2.99998!)
        Me.XrLabelGroupName.Name = "XrLabelGroupName"
        Me.XrLabelGroupName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelGroupName.SizeF = New System.Drawing.SizeF(262.1248!, 14.66669!)
        Me.XrLabelGroupName.StylePriority.UseFont = False
        Me.XrLabelGroupName.StylePriority.UseTextAlignment = False
        Me.XrLabelGroupName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.Lavender
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(826.3436!, 23.0!)
        Me.XrLabel10.StylePriority.UseBackColor = False
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.XrControlStyle1.Name = "XrControlStyle1"
        Me.XrControlStyle1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'RptUserGroupProfile
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.GroupHeader1})
        Me.Margins = New DevExpress.Drawing.DXMargins(9.0!, 14.0!, 9.0!, 12.0!)
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1})
        Me.Version = "23.2"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelRHUserID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelRHReportID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtRptAdress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents cTxtReportComapnyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo6 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo5 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo4 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents cTxtRptPinCity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo7 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents cTxtPageComapnyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelReportID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelUserID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XRLABELGroupID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelGroupName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellGroupID As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellMenuName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCellRights As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageRptPinCity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents cTxtPageRptAdress123 As DevExpress.XtraReports.UI.XRLabel
End Class
