''' <summary>
''' Report with duplicate header sets: ReportHeader prints once at the start, and PageHeader is set
''' to NotWithReportHeader, so it skips the page that carries the report header.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Public Class RptDuplicateEntry
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check is needed because InitializeComponent never assigns components, so it
        ' can still be Nothing here; when disposing is False, managed members are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths and after components is released, so XtraReport still gets to
        ' free its own bands and controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptDuplicateEntry))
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
        Me.WinControlContainer1 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.gcmain = New DevExpress.XtraGrid.GridControl()
        Me.grvwmain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.PagePanel = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrPaglbl6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPagePageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtPageRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.LogoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportPanel = New DevExpress.XtraReports.UI.XRPanel()
        Me.XrRptlbl = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.LogoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ctxtTotal = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrRptlbl6 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcmain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwmain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1, Me.WinControlContainer1})
        Me.Detail.HeightF = 59.66665!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(19.16636!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(820.8336!, 18.0!)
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
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.35268292671945645R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanGrow = False
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 1.2884775896877403R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.5268260831399805R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 3, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.7581330405818806R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.3869841045631874R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.4300823134967159R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.5883892102603852R
        '
        'WinControlContainer1
        '
        Me.WinControlContainer1.LocationFloat = New DevExpress.Utils.PointFloat(14.99982!, 0.0!)
        Me.WinControlContainer1.Name = "WinControlContainer1"
        Me.WinControlContainer1.SizeF = New System.Drawing.SizeF(820.0005!, 59.66665!)
        Me.WinControlContainer1.WinControl = Me.gcmain
        '
        'gcmain
        '
        Me.gcmain.Location = New System.Drawing.Point(0, 0)
        Me.gcmain.MainView = Me.grvwmain
        Me.gcmain.Name = "gcmain"
        Me.gcmain.Size = New System.Drawing.Size(984, 72)
        Me.gcmain.TabIndex = 0
        Me.gcmain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwmain})
        '
        'grvwmain
        '
        Me.grvwmain.GridControl = Me.gcmain
        Me.grvwmain.Name = "grvwmain"
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 22.0!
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
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.PagePanel, Me.ntxtPageRunTime, Me.ctxtPagePageNo, Me.ntxtPagePageno, Me.ctxtPageRunDate, Me.dtxtPageRunDate, Me.ctxtPageRunTime, Me.ctxtPageHeader, Me.LogoPageHeader, Me.ctxtPageCompanyName, Me.ntxtPageRepNo, Me.XrLabel5})
        Me.PageHeader.HeightF = 124.1667!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'PagePanel
        '
        Me.PagePanel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPaglbl6, Me.XrPaglbl2, Me.XrPaglbl3, Me.XrPaglbl4, Me.XrPaglbl5, Me.XrPaglbl1, Me.XrPaglbl7})
        Me.PagePanel.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 92.66663!)
        Me.PagePanel.Name = "PagePanel"
        Me.PagePanel.SizeF = New System.Drawing.SizeF(830.0!, 29.00002!)
        '
        'XrPaglbl6
        '
        Me.XrPaglbl6.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl6.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl6.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl6.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrPaglbl6.LocationFloat = New DevExpress.Utils.PointFloat(636.9996!, 3.5!)
        Me.XrPaglbl6.Name = "XrPaglbl6"
        Me.XrPaglbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl6.SizeF = New System.Drawing.SizeF(81.50055!, 22.49998!)
        Me.XrPaglbl6.StylePriority.UseBackColor = False
        Me.XrPaglbl6.StylePriority.UseBorderColor = False
        Me.XrPaglbl6.StylePriority.UseBorders = False
        Me.XrPaglbl6.StylePriority.UseFont = False
        Me.XrPaglbl6.StylePriority.UseTextAlignment = False
        Me.XrPaglbl6.Text = "Saleman"
        Me.XrPaglbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl2
        '
        Me.XrPaglbl2.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl2.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl2.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrPaglbl2.LocationFloat = New DevExpress.Utils.PointFloat(71.83321!, 3.5!)
        Me.XrPaglbl2.Name = "XrPaglbl2"
        Me.XrPaglbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl2.SizeF = New System.Drawing.SizeF(248.3331!, 22.49998!)
        Me.XrPaglbl2.StylePriority.UseBackColor = False
        Me.XrPaglbl2.StylePriority.UseBorderColor = False
        Me.XrPaglbl2.StylePriority.UseBorders = False
        Me.XrPaglbl2.StylePriority.UseFont = False
        Me.XrPaglbl2.StylePriority.UseTextAlignment = False
        Me.XrPaglbl2.Text = "Customer Name "
        Me.XrPaglbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl3
        '
        Me.XrPaglbl3.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl3.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl3.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl3.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrPaglbl3.LocationFloat = New DevExpress.Utils.PointFloat(320.1664!, 3.5!)
        Me.XrPaglbl3.Name = "XrPaglbl3"
        Me.XrPaglbl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl3.SizeF = New System.Drawing.SizeF(99.83347!, 22.49998!)
        Me.XrPaglbl3.StylePriority.UseBackColor = False
        Me.XrPaglbl3.StylePriority.UseBorderColor = False
        Me.XrPaglbl3.StylePriority.UseBorders = False
        Me.XrPaglbl3.StylePriority.UseFont = False
        Me.XrPaglbl3.StylePriority.UseTextAlignment = False
        Me.XrPaglbl3.Text = "Address1"
        Me.XrPaglbl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl4
        '
        Me.XrPaglbl4.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl4.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl4.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl4.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrPaglbl4.LocationFloat = New DevExpress.Utils.PointFloat(419.9998!, 3.5!)
        Me.XrPaglbl4.Name = "XrPaglbl4"
        Me.XrPaglbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl4.SizeF = New System.Drawing.SizeF(143.6663!, 22.49998!)
        Me.XrPaglbl4.StylePriority.UseBackColor = False
        Me.XrPaglbl4.StylePriority.UseBorderColor = False
        Me.XrPaglbl4.StylePriority.UseBorders = False
        Me.XrPaglbl4.StylePriority.UseFont = False
        Me.XrPaglbl4.StylePriority.UseTextAlignment = False
        Me.XrPaglbl4.Text = "Emailing Address"
        Me.XrPaglbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl5
        '
        Me.XrPaglbl5.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl5.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl5.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl5.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrPaglbl5.LocationFloat = New DevExpress.Utils.PointFloat(563.6662!, 3.5!)
        Me.XrPaglbl5.Name = "XrPaglbl5"
        Me.XrPaglbl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl5.SizeF = New System.Drawing.SizeF(73.33344!, 22.49998!)
        Me.XrPaglbl5.StylePriority.UseBackColor = False
        Me.XrPaglbl5.StylePriority.UseBorderColor = False
        Me.XrPaglbl5.StylePriority.UseBorders = False
        Me.XrPaglbl5.StylePriority.UseFont = False
        Me.XrPaglbl5.StylePriority.UseTextAlignment = False
        Me.XrPaglbl5.Text = "Country"
        Me.XrPaglbl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl1
        '
        Me.XrPaglbl1.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl1.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl1.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPaglbl1.LocationFloat = New DevExpress.Utils.PointFloat(4.999815!, 3.50001!)
        Me.XrPaglbl1.Name = "XrPaglbl1"
        Me.XrPaglbl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl1.SizeF = New System.Drawing.SizeF(66.83342!, 22.49997!)
        Me.XrPaglbl1.StylePriority.UseBackColor = False
        Me.XrPaglbl1.StylePriority.UseBorderColor = False
        Me.XrPaglbl1.StylePriority.UseBorders = False
        Me.XrPaglbl1.StylePriority.UseFont = False
        Me.XrPaglbl1.StylePriority.UseTextAlignment = False
        Me.XrPaglbl1.Text = "Code"
        Me.XrPaglbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl7
        '
        Me.XrPaglbl7.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl7.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrPaglbl7.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPaglbl7.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrPaglbl7.LocationFloat = New DevExpress.Utils.PointFloat(718.5002!, 3.50001!)
        Me.XrPaglbl7.Name = "XrPaglbl7"
        Me.XrPaglbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl7.SizeF = New System.Drawing.SizeF(106.5001!, 22.49997!)
        Me.XrPaglbl7.StylePriority.UseBackColor = False
        Me.XrPaglbl7.StylePriority.UseBorderColor = False
        Me.XrPaglbl7.StylePriority.UseBorders = False
        Me.XrPaglbl7.StylePriority.UseFont = False
        Me.XrPaglbl7.StylePriority.UseTextAlignment = False
        Me.XrPaglbl7.Text = "Contact Person"
        Me.XrPaglbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ntxtPageRunTime
        '
        Me.ntxtPageRunTime.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtPageRunTime.Format = "{0:t}"
        Me.ntxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(289.9302!, 9.666646!)
        Me.ntxtPageRunTime.Name = "ntxtPageRunTime"
        Me.ntxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtPageRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtPageRunTime.StylePriority.UseFont = False
        '
        'ctxtPagePageNo
        '
        Me.ctxtPagePageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageNo.CanGrow = False
        Me.ctxtPagePageNo.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(443.3332!, 9.666646!)
        Me.ctxtPagePageNo.Name = "ctxtPagePageNo"
        Me.ctxtPagePageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageNo.StylePriority.UseBorderColor = False
        Me.ctxtPagePageNo.StylePriority.UseFont = False
        Me.ctxtPagePageNo.Text = "Page No:"
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(505.8332!, 9.666646!)
        Me.ntxtPagePageno.Name = "ntxtPagePageno"
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'ctxtPageRunDate
        '
        Me.ctxtPageRunDate.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(19.33342!, 10.0!)
        Me.ctxtPageRunDate.Name = "ctxtPageRunDate"
        Me.ctxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.16665!)
        Me.ctxtPageRunDate.StylePriority.UseFont = False
        Me.ctxtPageRunDate.Text = "Run Date"
        '
        'dtxtPageRunDate
        '
        Me.dtxtPageRunDate.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.dtxtPageRunDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(81.83342!, 10.0!)
        Me.dtxtPageRunDate.Name = "dtxtPageRunDate"
        Me.dtxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtPageRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtPageRunDate.StylePriority.UseFont = False
        '
        'ctxtPageRunTime
        '
        Me.ctxtPageRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPageRunTime.CanGrow = False
        Me.ctxtPageRunTime.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.ctxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(227.4302!, 9.666646!)
        Me.ctxtPageRunTime.Name = "ctxtPageRunTime"
        Me.ctxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPageRunTime.StylePriority.UseBorderColor = False
        Me.ctxtPageRunTime.StylePriority.UseFont = False
        Me.ctxtPageRunTime.Text = "Run Time"
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 72.16665!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(725.8333!, 18.0!)
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = "ctxtPageHeader"
        '
        'LogoPageHeader
        '
        Me.LogoPageHeader.Image = CType(resources.GetObject("LogoPageHeader.Image"), System.Drawing.Image)
        Me.LogoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(765.6254!, 5.333328!)
        Me.LogoPageHeader.Name = "LogoPageHeader"
        Me.LogoPageHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.LogoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.Font = New DevExpress.Drawing.DXFont("Verdana", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 38.33333!)
        Me.ctxtPageCompanyName.Name = "ctxtPageCompanyName"
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(725.8333!, 23.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = "ctxtPageCompanyName"
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(675.8333!, 10.0!)
        Me.ntxtPageRepNo.Name = "ntxtPageRepNo"
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = "ntxtPageRepNo"
        '
        'XrLabel5
        '
        Me.XrLabel5.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(625.8333!, 10.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = " Rep No."
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ntxtReportRepNo, Me.ctxtReportNo, Me.ReportPanel, Me.XrPageInfo2, Me.XrLabel6, Me.XrPageInfo3, Me.XrLabel3, Me.XrPageInfo1, Me.XrLabel4, Me.ctxtState, Me.ctxtReportHeader, Me.ctxtReportCompanyName, Me.LogoReportHeader, Me.ctxtCityPinCode, Me.ctxtAddress123})
        Me.ReportHeader.HeightF = 164.6667!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(675.8333!, 10.0!)
        Me.ntxtReportRepNo.Name = "ntxtReportRepNo"
        Me.ntxtReportRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtReportRepNo.StylePriority.UseFont = False
        Me.ntxtReportRepNo.Text = "ntxtReportRepNo"
        '
        'ctxtReportNo
        '
        Me.ctxtReportNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportNo.CanGrow = False
        Me.ctxtReportNo.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(625.8333!, 10.0!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = " Rep No."
        '
        'ReportPanel
        '
        Me.ReportPanel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrRptlbl6, Me.XrRptlbl, Me.XrRptlbl4, Me.XrRptlbl2, Me.XrRptlbl1, Me.XrLabel2, Me.XrLabel17, Me.XrLabel9, Me.XrLabel7, Me.XrLabel8, Me.XrLabel16, Me.XrRptlbl7, Me.XrRptlbl3})
        Me.ReportPanel.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 130.5!)
        Me.ReportPanel.Name = "ReportPanel"
        Me.ReportPanel.SizeF = New System.Drawing.SizeF(830.0!, 34.16666!)
        '
        'XrRptlbl
        '
        Me.XrRptlbl.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrRptlbl.LocationFloat = New DevExpress.Utils.PointFloat(563.6662!, 4.000015!)
        Me.XrRptlbl.Name = "XrRptlbl"
        Me.XrRptlbl.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl.SizeF = New System.Drawing.SizeF(73.33344!, 23.49998!)
        Me.XrRptlbl.StylePriority.UseBackColor = False
        Me.XrRptlbl.StylePriority.UseBorderColor = False
        Me.XrRptlbl.StylePriority.UseBorders = False
        Me.XrRptlbl.StylePriority.UseFont = False
        Me.XrRptlbl.StylePriority.UseTextAlignment = False
        Me.XrRptlbl.Text = "Country"
        Me.XrRptlbl.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl4
        '
        Me.XrRptlbl4.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl4.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl4.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl4.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrRptlbl4.LocationFloat = New DevExpress.Utils.PointFloat(419.9998!, 4.000015!)
        Me.XrRptlbl4.Name = "XrRptlbl4"
        Me.XrRptlbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl4.SizeF = New System.Drawing.SizeF(143.6663!, 23.49998!)
        Me.XrRptlbl4.StylePriority.UseBackColor = False
        Me.XrRptlbl4.StylePriority.UseBorderColor = False
        Me.XrRptlbl4.StylePriority.UseBorders = False
        Me.XrRptlbl4.StylePriority.UseFont = False
        Me.XrRptlbl4.StylePriority.UseTextAlignment = False
        Me.XrRptlbl4.Text = "Emailing Address"
        Me.XrRptlbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl3
        '
        Me.XrRptlbl3.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl3.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl3.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl3.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrRptlbl3.LocationFloat = New DevExpress.Utils.PointFloat(320.1663!, 4.000015!)
        Me.XrRptlbl3.Name = "XrRptlbl3"
        Me.XrRptlbl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl3.SizeF = New System.Drawing.SizeF(99.8334!, 23.49998!)
        Me.XrRptlbl3.StylePriority.UseBackColor = False
        Me.XrRptlbl3.StylePriority.UseBorderColor = False
        Me.XrRptlbl3.StylePriority.UseBorders = False
        Me.XrRptlbl3.StylePriority.UseFont = False
        Me.XrRptlbl3.StylePriority.UseTextAlignment = False
        Me.XrRptlbl3.Text = "Address1"
        Me.XrRptlbl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl2
        '
        Me.XrRptlbl2.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl2.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl2.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrRptlbl2.LocationFloat = New DevExpress.Utils.PointFloat(71.83324!, 4.000015!)
        Me.XrRptlbl2.Name = "XrRptlbl2"
        Me.XrRptlbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl2.SizeF = New System.Drawing.SizeF(248.3331!, 23.49998!)
        Me.XrRptlbl2.StylePriority.UseBackColor = False
        Me.XrRptlbl2.StylePriority.UseBorderColor = False
        Me.XrRptlbl2.StylePriority.UseBorders = False
        Me.XrRptlbl2.StylePriority.UseFont = False
        Me.XrRptlbl2.StylePriority.UseTextAlignment = False
        Me.XrRptlbl2.Text = "Customer Name "
        Me.XrRptlbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl1
        '
        Me.XrRptlbl1.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl1.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl1.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrRptlbl1.LocationFloat = New DevExpress.Utils.PointFloat(4.999815!, 4.000015!)
        Me.XrRptlbl1.Name = "XrRptlbl1"
        Me.XrRptlbl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl1.SizeF = New System.Drawing.SizeF(66.83342!, 23.49998!)
        Me.XrRptlbl1.StylePriority.UseBackColor = False
        Me.XrRptlbl1.StylePriority.UseBorderColor = False
        Me.XrRptlbl1.StylePriority.UseBorders = False
        Me.XrRptlbl1.StylePriority.UseFont = False
        Me.XrRptlbl1.StylePriority.UseTextAlignment = False
        Me.XrRptlbl1.Text = "Code"
        Me.XrRptlbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel2.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrLabel2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(71.83321!, 4.000015!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(248.3331!, 23.49998!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseBorders = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "Customer Name "
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel17
        '
        Me.XrLabel17.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel17.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrLabel17.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel17.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(4.999784!, 4.000015!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(66.83342!, 23.49998!)
        Me.XrLabel17.StylePriority.UseBackColor = False
        Me.XrLabel17.StylePriority.UseBorderColor = False
        Me.XrLabel17.StylePriority.UseBorders = False
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.Text = "Code"
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel9
        '
        Me.XrLabel9.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel9.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrLabel9.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel9.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(320.1665!, 4.000015!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(99.83331!, 23.49998!)
        Me.XrLabel9.StylePriority.UseBackColor = False
        Me.XrLabel9.StylePriority.UseBorderColor = False
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "Address1"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel7.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrLabel7.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(419.9998!, 4.000015!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(143.6663!, 23.49998!)
        Me.XrLabel7.StylePriority.UseBackColor = False
        Me.XrLabel7.StylePriority.UseBorderColor = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Emailing Address"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel8.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrLabel8.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(563.6663!, 4.000015!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(73.33337!, 23.49998!)
        Me.XrLabel8.StylePriority.UseBackColor = False
        Me.XrLabel8.StylePriority.UseBorderColor = False
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Country"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel16
        '
        Me.XrLabel16.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel16.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrLabel16.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel16.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(636.9996!, 4.000015!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(81.50055!, 23.49998!)
        Me.XrLabel16.StylePriority.UseBackColor = False
        Me.XrLabel16.StylePriority.UseBorderColor = False
        Me.XrLabel16.StylePriority.UseBorders = False
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "Saleman"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl7
        '
        Me.XrRptlbl7.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl7.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl7.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl7.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrRptlbl7.LocationFloat = New DevExpress.Utils.PointFloat(716.8336!, 4.000015!)
        Me.XrRptlbl7.Name = "XrRptlbl7"
        Me.XrRptlbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl7.SizeF = New System.Drawing.SizeF(106.5001!, 23.49998!)
        Me.XrRptlbl7.StylePriority.UseBackColor = False
        Me.XrRptlbl7.StylePriority.UseBorderColor = False
        Me.XrRptlbl7.StylePriority.UseBorders = False
        Me.XrRptlbl7.StylePriority.UseFont = False
        Me.XrRptlbl7.StylePriority.UseTextAlignment = False
        Me.XrRptlbl7.Text = "Contact Person"
        Me.XrRptlbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo2.Format = "{0:t}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(289.9302!, 10.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        '
        'XrLabel6
        '
        Me.XrLabel6.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel6.CanGrow = False
        Me.XrLabel6.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(443.3332!, 10.0!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel6.StylePriority.UseBorderColor = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = "Page No:"
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(505.8332!, 10.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.XrPageInfo3.StylePriority.UseFont = False
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel3.CanGrow = False
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(19.33342!, 10.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Run Date"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.XrPageInfo1.Format = "{0:dd/MM/yyyy}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(81.83342!, 10.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        '
        'XrLabel4
        '
        Me.XrLabel4.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel4.CanGrow = False
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(227.4302!, 10.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel4.StylePriority.UseBorderColor = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = "Run Time"
        '
        'ctxtState
        '
        Me.ctxtState.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 90.5!)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(725.8333!, 15.0!)
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.Text = "ctxtState"
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 112.5!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(725.8333!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "ctxtReportHeader"
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New DevExpress.Drawing.DXFont("Verdana", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 37.5!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(725.8333!, 23.0!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'LogoReportHeader
        '
        Me.LogoReportHeader.Image = CType(resources.GetObject("LogoReportHeader.Image"), System.Drawing.Image)
        Me.LogoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(765.3337!, 19.49999!)
        Me.LogoReportHeader.Name = "LogoReportHeader"
        Me.LogoReportHeader.SizeF = New System.Drawing.SizeF(68.0!, 56.00002!)
        Me.LogoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 75.5!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(725.8333!, 15.0!)
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.Font = New DevExpress.Drawing.DXFont("Verdana", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 60.5!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(725.8333!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtTotal})
        Me.ReportFooter.HeightF = 32.5!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'ctxtTotal
        '
        Me.ctxtTotal.BackColor = System.Drawing.Color.LightGray
        Me.ctxtTotal.BorderColor = System.Drawing.Color.Black
        Me.ctxtTotal.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(14.99982!, 10.0!)
        Me.ctxtTotal.Name = "ctxtTotal"
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(246.7636!, 20.0!)
        Me.ctxtTotal.StylePriority.UseBackColor = False
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.Text = "Total customer Rec : 0"
        '
        'PageFooter
        '
        Me.PageFooter.HeightF = 2.5!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrRptlbl6
        '
        Me.XrRptlbl6.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl6.BorderColor = System.Drawing.SystemColors.InfoText
        Me.XrRptlbl6.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrRptlbl6.Font = New DevExpress.Drawing.DXFont("Verdana", 9.0!)
        Me.XrRptlbl6.LocationFloat = New DevExpress.Utils.PointFloat(636.9996!, 4.000015!)
        Me.XrRptlbl6.Name = "XrRptlbl6"
        Me.XrRptlbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl6.SizeF = New System.Drawing.SizeF(81.50049!, 23.49998!)
        Me.XrRptlbl6.StylePriority.UseBackColor = False
        Me.XrRptlbl6.StylePriority.UseBorderColor = False
        Me.XrRptlbl6.StylePriority.UseBorders = False
        Me.XrRptlbl6.StylePriority.UseFont = False
        Me.XrRptlbl6.StylePriority.UseTextAlignment = False
        Me.XrRptlbl6.Text = "Saleman"
        Me.XrRptlbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'RptDuplicateEntry
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageHeader, Me.ReportHeader, Me.ReportFooter, Me.PageFooter})
        Me.Margins = New DevExpress.Drawing.DXMargins(10.0!, 0.0!, 22.0!, 100.0!)
        Me.Version = "18.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcmain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwmain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Detail stacks XrTable1 (height 18) and WinControlContainer1 (height 59.66665) at y = 0, and
    ''' the container's height equals the band's, so the band prints the table row and the hosted
    ''' grid in the same space.
    ''' </summary>
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    ''' <summary>
    ''' PagePanel repeats the ReportPanel column headings at the same x offsets and widths, so the
    ''' column strip lines up on every page. For example, Code starts at 4.999815 with width
    ''' 66.83342 and ends at 71.83, where Customer Name starts.
    ''' </summary>
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrPaglbl1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrPaglbl7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents ctxtState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    ''' <summary>
    ''' ReportPanel holds two labels at nearly the same spot for each of Code, Customer Name,
    ''' Address1, Emailing Address, Country and Saleman (this one pairs with XrRptlbl1). Only
    ''' Contact Person has a single label, so a heading text change must be made to both labels of a
    ''' pair.
    ''' </summary>
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCityPinCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtAddress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    ''' <summary>
    ''' PageFooter has no controls and is 2.5 high, so it only reserves a thin strip above the
    ''' 100-unit bottom margin.
    ''' </summary>
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' ntxtPageRunTime and dtxtPageRunDate both read PageInfo.DateTime and differ only in format,
    ''' {0:t} against dd/MM/yyyy.
    ''' </summary>
    Friend WithEvents ntxtPageRunTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPagePageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPagePageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageRunDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtPageRunDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageRunTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents WinControlContainer1 As DevExpress.XtraReports.UI.WinControlContainer
    ''' <summary>
    ''' The grid is 984 by 72 pixels but is drawn into WinControlContainer1's 820.0005 by 59.66665
    ''' area. grvwmain is both its MainView and the only view in ViewCollection.
    ''' </summary>
    Friend WithEvents gcmain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwmain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ReportPanel As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents PagePanel As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents XrRptlbl As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl1 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Text is fixed at a count of 0 here, so a real total appears only if Text is assigned before
    ''' the document is created; CanGrow is False, so longer text is clipped at width 246.7636.
    ''' </summary>
    Friend WithEvents ctxtTotal As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' ntxtPageRepNo and ntxtReportRepNo sit at the same point, 675.8333 by 10, in their bands, and
    ''' each prints its own name until Text is set.
    ''' </summary>
    Friend WithEvents ntxtPageRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl6 As DevExpress.XtraReports.UI.XRLabel
End Class
