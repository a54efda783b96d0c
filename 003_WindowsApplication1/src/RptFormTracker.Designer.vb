Imports DevExpress.XtraPrinting.Shape
Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptFormTracker
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the XtraReport Designer
    'It can be modified using the XtraReport Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ShapeRectangle1 As DevExpress.XtraPrinting.Shape.ShapeRectangle = New DevExpress.XtraPrinting.Shape.ShapeRectangle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptFormTracker))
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
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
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
        Me.XrPaglbl8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPaglbl9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape1 = New DevExpress.XtraReports.UI.XRShape()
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
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape2 = New DevExpress.XtraReports.UI.XRShape()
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
        Me.XrShape3 = New DevExpress.XtraReports.UI.XRShape()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcmain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwmain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1, Me.WinControlContainer1})
        Me.Detail.HeightF = 59.66665!
        Me.Detail.Name = ""
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(19.1662!, 10.0!)
        Me.XrTable1.Name = ""
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(792.7059!, 18.0!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9})
        Me.XrTableRow1.Name = ""
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell1.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell1.Name = ""
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.StylePriority.UsePadding = False
        Me.XrTableCell1.Text = ""
        Me.XrTableCell1.Weight = 0.35268292671945645R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanGrow = False
        Me.XrTableCell2.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell2.Name = ""
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.StylePriority.UsePadding = False
        Me.XrTableCell2.Text = ""
        Me.XrTableCell2.Weight = 1.062956983765067R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell3.Name = ""
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.StylePriority.UsePadding = False
        Me.XrTableCell3.Text = ""
        Me.XrTableCell3.Weight = 0.31786959519146896R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell4.Name = ""
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = ""
        Me.XrTableCell4.Weight = 0.3245382186389973R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell5.Name = ""
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.StylePriority.UsePadding = False
        Me.XrTableCell5.Text = ""
        Me.XrTableCell5.Weight = 0.2550576779484787R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell6.Name = ""
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.StylePriority.UsePadding = False
        Me.XrTableCell6.Text = ""
        Me.XrTableCell6.Weight = 0.7915565834737539R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell7.Name = ""
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.StylePriority.UsePadding = False
        Me.XrTableCell7.Text = ""
        Me.XrTableCell7.Weight = 0.5013191755442274R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell8.Name = ""
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.StylePriority.UsePadding = False
        Me.XrTableCell8.Text = ""
        Me.XrTableCell8.Weight = 0.3194846676579789R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Font = New DevExpress.Drawing.DXFont("", 8.25!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrTableCell9.Name = ""
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.StylePriority.UsePadding = False
        Me.XrTableCell9.Text = ""
        Me.XrTableCell9.Weight = 0.2576777601718407R
        '
        'WinControlContainer1
        '
        Me.WinControlContainer1.LocationFloat = New DevExpress.Utils.PointFloat(14.99982!, 0.0!)
        Me.WinControlContainer1.Name = ""
        Me.WinControlContainer1.SizeF = New System.Drawing.SizeF(796.8725!, 59.66665!)
        Me.WinControlContainer1.WinControl = Me.gcmain
        '
        'gcmain
        '
        Me.gcmain.Location = New System.Drawing.Point(0, 0)
        Me.gcmain.MainView = Me.grvwmain
        Me.gcmain.Name = ""
        Me.gcmain.Size = New System.Drawing.Size(765, 57)
        Me.gcmain.TabIndex = 0
        Me.gcmain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwmain})
        '
        'grvwmain
        '
        Me.grvwmain.GridControl = Me.gcmain
        Me.grvwmain.Name = ""
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 22.0!
        Me.TopMargin.Name = ""
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Name = ""
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ntxtPageRunTime, Me.ctxtPagePageNo, Me.ntxtPagePageno, Me.ctxtPageRunDate, Me.dtxtPageRunDate, Me.ctxtPageRunTime, Me.ctxtPageHeader, Me.LogoPageHeader, Me.ctxtPageCompanyName, Me.ntxtPageRepNo, Me.XrLabel5, Me.PagePanel})
        Me.PageHeader.HeightF = 140.8334!
        Me.PageHeader.Name = ""
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'PagePanel
        '
        Me.PagePanel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPaglbl6, Me.XrPaglbl2, Me.XrPaglbl3, Me.XrPaglbl4, Me.XrPaglbl5, Me.XrPaglbl1, Me.XrPaglbl7, Me.XrPaglbl8, Me.XrPaglbl9, Me.XrShape1})
        Me.PagePanel.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 92.66663!)
        Me.PagePanel.Name = ""
        Me.PagePanel.SizeF = New System.Drawing.SizeF(811.0!, 48.16675!)
        '
        'XrPaglbl6
        '
        Me.XrPaglbl6.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl6.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl6.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl6.LocationFloat = New DevExpress.Utils.PointFloat(443.3333!, 3.500008!)
        Me.XrPaglbl6.Name = ""
        Me.XrPaglbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl6.SizeF = New System.Drawing.SizeF(151.2505!, 34.66675!)
        Me.XrPaglbl6.StylePriority.UseBackColor = False
        Me.XrPaglbl6.StylePriority.UseBorderColor = False
        Me.XrPaglbl6.StylePriority.UseBorders = False
        Me.XrPaglbl6.StylePriority.UseFont = False
        Me.XrPaglbl6.StylePriority.UseTextAlignment = False
        Me.XrPaglbl6.Text = ""
        Me.XrPaglbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl2
        '
        Me.XrPaglbl2.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl2.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl2.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl2.LocationFloat = New DevExpress.Utils.PointFloat(71.83322!, 3.500015!)
        Me.XrPaglbl2.Name = ""
        Me.XrPaglbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl2.SizeF = New System.Drawing.SizeF(201.4304!, 34.66675!)
        Me.XrPaglbl2.StylePriority.UseBackColor = False
        Me.XrPaglbl2.StylePriority.UseBorderColor = False
        Me.XrPaglbl2.StylePriority.UseBorders = False
        Me.XrPaglbl2.StylePriority.UseFont = False
        Me.XrPaglbl2.StylePriority.UseTextAlignment = False
        Me.XrPaglbl2.Text = ""
        Me.XrPaglbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl3
        '
        Me.XrPaglbl3.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl3.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl3.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl3.LocationFloat = New DevExpress.Utils.PointFloat(273.2637!, 3.500015!)
        Me.XrPaglbl3.Name = ""
        Me.XrPaglbl3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl3.SizeF = New System.Drawing.SizeF(60.23627!, 34.66675!)
        Me.XrPaglbl3.StylePriority.UseBackColor = False
        Me.XrPaglbl3.StylePriority.UseBorderColor = False
        Me.XrPaglbl3.StylePriority.UseBorders = False
        Me.XrPaglbl3.StylePriority.UseFont = False
        Me.XrPaglbl3.StylePriority.UseTextAlignment = False
        Me.XrPaglbl3.Text = ""
        Me.XrPaglbl3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl4
        '
        Me.XrPaglbl4.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl4.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl4.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl4.LocationFloat = New DevExpress.Utils.PointFloat(333.4998!, 3.500015!)
        Me.XrPaglbl4.Name = ""
        Me.XrPaglbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl4.SizeF = New System.Drawing.SizeF(61.50003!, 34.66675!)
        Me.XrPaglbl4.StylePriority.UseBackColor = False
        Me.XrPaglbl4.StylePriority.UseBorderColor = False
        Me.XrPaglbl4.StylePriority.UseBorders = False
        Me.XrPaglbl4.StylePriority.UseFont = False
        Me.XrPaglbl4.StylePriority.UseTextAlignment = False
        Me.XrPaglbl4.Text = ""
        Me.XrPaglbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl5
        '
        Me.XrPaglbl5.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl5.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl5.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl5.LocationFloat = New DevExpress.Utils.PointFloat(394.9998!, 3.500015!)
        Me.XrPaglbl5.Name = ""
        Me.XrPaglbl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl5.SizeF = New System.Drawing.SizeF(48.33344!, 34.66675!)
        Me.XrPaglbl5.StylePriority.UseBackColor = False
        Me.XrPaglbl5.StylePriority.UseBorderColor = False
        Me.XrPaglbl5.StylePriority.UseBorders = False
        Me.XrPaglbl5.StylePriority.UseFont = False
        Me.XrPaglbl5.StylePriority.UseTextAlignment = False
        Me.XrPaglbl5.Text = ""
        Me.XrPaglbl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl1
        '
        Me.XrPaglbl1.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl1.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrPaglbl1.Font = New DevExpress.Drawing.DXFont("", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrPaglbl1.LocationFloat = New DevExpress.Utils.PointFloat(4.999813!, 3.500015!)
        Me.XrPaglbl1.Name = ""
        Me.XrPaglbl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl1.SizeF = New System.Drawing.SizeF(66.83343!, 34.66675!)
        Me.XrPaglbl1.StylePriority.UseBackColor = False
        Me.XrPaglbl1.StylePriority.UseBorderColor = False
        Me.XrPaglbl1.StylePriority.UseBorders = False
        Me.XrPaglbl1.StylePriority.UseFont = False
        Me.XrPaglbl1.StylePriority.UseTextAlignment = False
        Me.XrPaglbl1.Text = ""
        Me.XrPaglbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl7
        '
        Me.XrPaglbl7.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl7.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl7.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl7.LocationFloat = New DevExpress.Utils.PointFloat(594.5837!, 3.500016!)
        Me.XrPaglbl7.Name = ""
        Me.XrPaglbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl7.SizeF = New System.Drawing.SizeF(95.04175!, 34.66675!)
        Me.XrPaglbl7.StylePriority.UseBackColor = False
        Me.XrPaglbl7.StylePriority.UseBorderColor = False
        Me.XrPaglbl7.StylePriority.UseBorders = False
        Me.XrPaglbl7.StylePriority.UseFont = False
        Me.XrPaglbl7.StylePriority.UseTextAlignment = False
        Me.XrPaglbl7.Text = ""
        Me.XrPaglbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl8
        '
        Me.XrPaglbl8.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl8.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl8.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl8.LocationFloat = New DevExpress.Utils.PointFloat(689.6255!, 3.500016!)
        Me.XrPaglbl8.Name = ""
        Me.XrPaglbl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl8.SizeF = New System.Drawing.SizeF(60.74664!, 34.66675!)
        Me.XrPaglbl8.StylePriority.UseBackColor = False
        Me.XrPaglbl8.StylePriority.UseBorderColor = False
        Me.XrPaglbl8.StylePriority.UseBorders = False
        Me.XrPaglbl8.StylePriority.UseFont = False
        Me.XrPaglbl8.StylePriority.UseTextAlignment = False
        Me.XrPaglbl8.Text = ""
        Me.XrPaglbl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrPaglbl9
        '
        Me.XrPaglbl9.BackColor = System.Drawing.Color.LightGray
        Me.XrPaglbl9.BorderColor = System.Drawing.Color.Maroon
        Me.XrPaglbl9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrPaglbl9.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrPaglbl9.LocationFloat = New DevExpress.Utils.PointFloat(750.3722!, 3.500016!)
        Me.XrPaglbl9.Name = ""
        Me.XrPaglbl9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPaglbl9.SizeF = New System.Drawing.SizeF(51.49988!, 34.66675!)
        Me.XrPaglbl9.StylePriority.UseBackColor = False
        Me.XrPaglbl9.StylePriority.UseBorderColor = False
        Me.XrPaglbl9.StylePriority.UseBorders = False
        Me.XrPaglbl9.StylePriority.UseFont = False
        Me.XrPaglbl9.StylePriority.UseTextAlignment = False
        Me.XrPaglbl9.Text = ""
        Me.XrPaglbl9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrShape1
        '
        Me.XrShape1.BackColor = System.Drawing.Color.LightGray
        Me.XrShape1.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape1.BorderWidth = 1.0!
        Me.XrShape1.LocationFloat = New DevExpress.Utils.PointFloat(1.33!, 2.0!)
        Me.XrShape1.Name = ""
        ShapeRectangle1.Fillet = 20
        Me.XrShape1.Shape = ShapeRectangle1
        Me.XrShape1.SizeF = New System.Drawing.SizeF(802.67!, 40.17!)
        Me.XrShape1.StylePriority.UseBackColor = False
        Me.XrShape1.StylePriority.UseBorderColor = False
        Me.XrShape1.StylePriority.UseBorders = False
        Me.XrShape1.StylePriority.UseBorderWidth = False
        '
        'ntxtPageRunTime
        '
        Me.ntxtPageRunTime.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ntxtPageRunTime.Format = ""
        Me.ntxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(264.2634!, 10.00001!)
        Me.ntxtPageRunTime.Name = ""
        Me.ntxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtPageRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtPageRunTime.StylePriority.UseFont = False
        '
        'ctxtPagePageNo
        '
        Me.ctxtPagePageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageNo.CanGrow = False
        Me.ctxtPagePageNo.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(409.1665!, 10.00001!)
        Me.ctxtPagePageNo.Name = ""
        Me.ctxtPagePageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageNo.StylePriority.UseBorderColor = False
        Me.ctxtPagePageNo.StylePriority.UseFont = False
        Me.ctxtPagePageNo.Text = ""
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(471.6665!, 10.00001!)
        Me.ntxtPagePageno.Name = ""
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'ctxtPageRunDate
        '
        Me.ctxtPageRunDate.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(19.33342!, 10.0!)
        Me.ctxtPageRunDate.Name = ""
        Me.ctxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.16665!)
        Me.ctxtPageRunDate.StylePriority.UseFont = False
        Me.ctxtPageRunDate.Text = ""
        '
        'dtxtPageRunDate
        '
        Me.dtxtPageRunDate.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.dtxtPageRunDate.Format = ""
        Me.dtxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(81.83342!, 10.0!)
        Me.dtxtPageRunDate.Name = ""
        Me.dtxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtPageRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtPageRunDate.StylePriority.UseFont = False
        '
        'ctxtPageRunTime
        '
        Me.ctxtPageRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPageRunTime.CanGrow = False
        Me.ctxtPageRunTime.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.ctxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(201.7634!, 10.00001!)
        Me.ctxtPageRunTime.Name = ""
        Me.ctxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPageRunTime.StylePriority.UseBorderColor = False
        Me.ctxtPageRunTime.StylePriority.UseFont = False
        Me.ctxtPageRunTime.Text = ""
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.Font = New DevExpress.Drawing.DXFont("", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 72.16663!)
        Me.ctxtPageHeader.Name = ""
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(689.6255!, 18.0!)
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = ""
        '
        'LogoPageHeader
        '
        Me.LogoPageHeader.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.LogoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(720.7507!, 5.333296!)
        Me.LogoPageHeader.Name = ""
        Me.LogoPageHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.LogoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.Font = New DevExpress.Drawing.DXFont("", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 38.33332!)
        Me.ctxtPageCompanyName.Name = ""
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(689.6255!, 23.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = ""
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(638.3333!, 10.00001!)
        Me.ntxtPageRepNo.Name = ""
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = ""
        '
        'XrLabel5
        '
        Me.XrLabel5.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(588.3333!, 10.00001!)
        Me.XrLabel5.Name = ""
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = ""
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ntxtReportRepNo, Me.ctxtReportNo, Me.ReportPanel, Me.XrPageInfo2, Me.XrLabel6, Me.XrPageInfo3, Me.XrLabel3, Me.XrPageInfo1, Me.XrLabel4, Me.ctxtState, Me.ctxtReportHeader, Me.ctxtReportCompanyName, Me.LogoReportHeader, Me.ctxtCityPinCode, Me.ctxtAddress123})
        Me.ReportHeader.HeightF = 181.3334!
        Me.ReportHeader.Name = ""
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(638.3333!, 10.00001!)
        Me.ntxtReportRepNo.Name = ""
        Me.ntxtReportRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtReportRepNo.StylePriority.UseFont = False
        Me.ntxtReportRepNo.Text = ""
        '
        'ctxtReportNo
        '
        Me.ctxtReportNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportNo.CanGrow = False
        Me.ctxtReportNo.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(588.3333!, 10.00001!)
        Me.ctxtReportNo.Name = ""
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = ""
        '
        'ReportPanel
        '
        Me.ReportPanel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel2, Me.XrLabel17, Me.XrLabel9, Me.XrRptlbl4, Me.XrLabel8, Me.XrLabel16, Me.XrRptlbl7, Me.XrRptlbl8, Me.XrRptlbl9, Me.XrShape2})
        Me.ReportPanel.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 134.6667!)
        Me.ReportPanel.Name = ""
        Me.ReportPanel.SizeF = New System.Drawing.SizeF(811.0!, 46.66669!)
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel2.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(71.83319!, 4.000028!)
        Me.XrLabel2.Name = ""
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(201.4304!, 36.83333!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseBorders = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = ""
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel17
        '
        Me.XrLabel17.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel17.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel17.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel17.Font = New DevExpress.Drawing.DXFont("", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(4.999749!, 4.000028!)
        Me.XrLabel17.Name = ""
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(66.83342!, 36.83333!)
        Me.XrLabel17.StylePriority.UseBackColor = False
        Me.XrLabel17.StylePriority.UseBorderColor = False
        Me.XrLabel17.StylePriority.UseBorders = False
        Me.XrLabel17.StylePriority.UseFont = False
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.Text = ""
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel9
        '
        Me.XrLabel9.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel9.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel9.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(273.2636!, 4.000028!)
        Me.XrLabel9.Name = ""
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(60.23624!, 36.83333!)
        Me.XrLabel9.StylePriority.UseBackColor = False
        Me.XrLabel9.StylePriority.UseBorderColor = False
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = ""
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl4
        '
        Me.XrRptlbl4.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl4.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl4.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrRptlbl4.LocationFloat = New DevExpress.Utils.PointFloat(333.4998!, 4.000028!)
        Me.XrRptlbl4.Name = ""
        Me.XrRptlbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl4.SizeF = New System.Drawing.SizeF(61.50003!, 36.83333!)
        Me.XrRptlbl4.StylePriority.UseBackColor = False
        Me.XrRptlbl4.StylePriority.UseBorderColor = False
        Me.XrRptlbl4.StylePriority.UseBorders = False
        Me.XrRptlbl4.StylePriority.UseFont = False
        Me.XrRptlbl4.StylePriority.UseTextAlignment = False
        Me.XrRptlbl4.Text = ""
        Me.XrRptlbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel8.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(394.9999!, 4.000028!)
        Me.XrLabel8.Name = ""
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(48.3334!, 36.83333!)
        Me.XrLabel8.StylePriority.UseBackColor = False
        Me.XrLabel8.StylePriority.UseBorderColor = False
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = ""
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel16
        '
        Me.XrLabel16.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel16.BorderColor = System.Drawing.Color.Maroon
        Me.XrLabel16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel16.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(443.3333!, 4.000015!)
        Me.XrLabel16.Name = ""
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(151.2505!, 36.83334!)
        Me.XrLabel16.StylePriority.UseBackColor = False
        Me.XrLabel16.StylePriority.UseBorderColor = False
        Me.XrLabel16.StylePriority.UseBorders = False
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = ""
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl7
        '
        Me.XrRptlbl7.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl7.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl7.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrRptlbl7.LocationFloat = New DevExpress.Utils.PointFloat(594.5837!, 4.000028!)
        Me.XrRptlbl7.Name = ""
        Me.XrRptlbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl7.SizeF = New System.Drawing.SizeF(95.04175!, 36.83334!)
        Me.XrRptlbl7.StylePriority.UseBackColor = False
        Me.XrRptlbl7.StylePriority.UseBorderColor = False
        Me.XrRptlbl7.StylePriority.UseBorders = False
        Me.XrRptlbl7.StylePriority.UseFont = False
        Me.XrRptlbl7.StylePriority.UseTextAlignment = False
        Me.XrRptlbl7.Text = ""
        Me.XrRptlbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl8
        '
        Me.XrRptlbl8.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl8.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl8.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrRptlbl8.LocationFloat = New DevExpress.Utils.PointFloat(689.6255!, 4.000028!)
        Me.XrRptlbl8.Name = ""
        Me.XrRptlbl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl8.SizeF = New System.Drawing.SizeF(60.74677!, 36.83336!)
        Me.XrRptlbl8.StylePriority.UseBackColor = False
        Me.XrRptlbl8.StylePriority.UseBorderColor = False
        Me.XrRptlbl8.StylePriority.UseBorders = False
        Me.XrRptlbl8.StylePriority.UseFont = False
        Me.XrRptlbl8.StylePriority.UseTextAlignment = False
        Me.XrRptlbl8.Text = ""
        Me.XrRptlbl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl9
        '
        Me.XrRptlbl9.BackColor = System.Drawing.Color.LightGray
        Me.XrRptlbl9.BorderColor = System.Drawing.Color.Maroon
        Me.XrRptlbl9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl9.Font = New DevExpress.Drawing.DXFont("", 9.0!)
        Me.XrRptlbl9.LocationFloat = New DevExpress.Utils.PointFloat(750.3723!, 4.000028!)
        Me.XrRptlbl9.Name = ""
        Me.XrRptlbl9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl9.SizeF = New System.Drawing.SizeF(51.49994!, 36.83333!)
        Me.XrRptlbl9.StylePriority.UseBackColor = False
        Me.XrRptlbl9.StylePriority.UseBorderColor = False
        Me.XrRptlbl9.StylePriority.UseBorders = False
        Me.XrRptlbl9.StylePriority.UseFont = False
        Me.XrRptlbl9.StylePriority.UseTextAlignment = False
        Me.XrRptlbl9.Text = ""
        Me.XrRptlbl9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrShape2
        '
        Me.XrShape2.BackColor = System.Drawing.Color.LightGray
        Me.XrShape2.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape2.BorderWidth = 1.0!
        Me.XrShape2.LocationFloat = New DevExpress.Utils.PointFloat(2.500002!, 2.833298!)
        Me.XrShape2.Name = ""
        ShapeRectangle2.Fillet = 20
        Me.XrShape2.Shape = ShapeRectangle2
        Me.XrShape2.SizeF = New System.Drawing.SizeF(802.67!, 40.17!)
        Me.XrShape2.StylePriority.UseBackColor = False
        Me.XrShape2.StylePriority.UseBorderColor = False
        Me.XrShape2.StylePriority.UseBorders = False
        Me.XrShape2.StylePriority.UseBorderWidth = False
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrPageInfo2.Format = ""
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(264.2634!, 10.00001!)
        Me.XrPageInfo2.Name = ""
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        '
        'XrLabel6
        '
        Me.XrLabel6.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel6.CanGrow = False
        Me.XrLabel6.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(409.1665!, 10.00001!)
        Me.XrLabel6.Name = ""
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel6.StylePriority.UseBorderColor = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.Text = ""
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(471.6665!, 10.00001!)
        Me.XrPageInfo3.Name = ""
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.XrPageInfo3.StylePriority.UseFont = False
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel3.CanGrow = False
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(19.33342!, 10.0!)
        Me.XrLabel3.Name = ""
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = ""
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.XrPageInfo1.Format = ""
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(81.83342!, 10.0!)
        Me.XrPageInfo1.Name = ""
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        '
        'XrLabel4
        '
        Me.XrLabel4.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel4.CanGrow = False
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("", 7.8!)
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(201.7634!, 10.00001!)
        Me.XrLabel4.Name = ""
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel4.StylePriority.UseBorderColor = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.Text = ""
        '
        'ctxtState
        '
        Me.ctxtState.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 90.50001!)
        Me.ctxtState.Name = ""
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(687.1255!, 15.0!)
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.Text = ""
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New DevExpress.Drawing.DXFont("", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 112.5!)
        Me.ctxtReportHeader.Name = ""
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(687.1255!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = ""
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New DevExpress.Drawing.DXFont("", 12.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 37.5!)
        Me.ctxtReportCompanyName.Name = ""
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(687.1255!, 23.0!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = ""
        '
        'LogoReportHeader
        '
        Me.LogoReportHeader.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.LogoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(720.459!, 10.00001!)
        Me.LogoReportHeader.Name = ""
        Me.LogoReportHeader.SizeF = New System.Drawing.SizeF(68.0!, 56.00002!)
        Me.LogoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 75.50002!)
        Me.ctxtCityPinCode.Name = ""
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(687.1255!, 14.99999!)
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.Text = ""
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.Font = New DevExpress.Drawing.DXFont("", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 60.50002!)
        Me.ctxtAddress123.Name = ""
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(687.1255!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.Text = ""
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtTotal, Me.XrShape3})
        Me.ReportFooter.HeightF = 40.0!
        Me.ReportFooter.Name = ""
        '
        'ctxtTotal
        '
        Me.ctxtTotal.BackColor = System.Drawing.Color.LightGray
        Me.ctxtTotal.BorderColor = System.Drawing.Color.Maroon
        Me.ctxtTotal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New DevExpress.Drawing.DXFont("", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("", CType(0, Byte))})
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(14.99982!, 15.0!)
        Me.ctxtTotal.Name = ""
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(246.7636!, 20.0!)
        Me.ctxtTotal.StylePriority.UseBackColor = False
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.Text = ""
        '
        'XrShape3
        '
        Me.XrShape3.BackColor = System.Drawing.Color.LightGray
        Me.XrShape3.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 13.83!)
        Me.XrShape3.Name = ""
        ShapeRectangle3.Fillet = 20
        Me.XrShape3.Shape = ShapeRectangle3
        Me.XrShape3.SizeF = New System.Drawing.SizeF(270.7636!, 23.16671!)
        Me.XrShape3.StylePriority.UseBackColor = False
        '
        'PageFooter
        '
        Me.PageFooter.HeightF = 2.5!
        Me.PageFooter.Name = ""
        '
        'RptFormTracker
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageHeader, Me.ReportHeader, Me.ReportFooter, Me.PageFooter})
        Me.Margins = New DevExpress.Drawing.DXMargins(10.0!, 14.0!, 22.0!, 100.0!)
        Me.Version = ""
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcmain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwmain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrPaglbl1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrPaglbl7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPaglbl9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents ctxtState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCityPinCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtAddress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPageRunTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPagePageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPagePageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageRunDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtPageRunDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageRunTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents WinControlContainer1 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents gcmain As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwmain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ReportPanel As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents PagePanel As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents ctxtTotal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPageRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrShape1 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrShape3 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrShape2 As DevExpress.XtraReports.UI.XRShape
End Class
