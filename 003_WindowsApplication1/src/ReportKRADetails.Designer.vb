<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportKRADetails
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Report overrides dispose to clean up the component list.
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
        Dim ShapeLine1 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim ShapeLine2 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportKRADetails))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape4 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrShape5 = New DevExpress.XtraReports.UI.XRShape()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportPageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ntxtReportPageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtReportRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.LogoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPagePageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtPageRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ctxtTotal = New DevExpress.XtraReports.UI.XRLabel()
        Me.ControlStyleEven = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleOdd = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleHeader = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleFooter = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 35.16668!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.EvenStyleName = "ControlStyleEven"
        Me.XrTable1.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(10.61664!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(771.3834!, 25.0!)
        Me.XrTable1.StylePriority.UseBorderColor = False
        Me.XrTable1.StylePriority.UseBorderDashStyle = False
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseBorderWidth = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.StylePriority.UsePadding = False
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.50715690752955982R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanGrow = False
        Me.XrTableCell2.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.StylePriority.UsePadding = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 0.89570241875361476R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.StylePriority.UsePadding = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.41484036130256186R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.60697642067407617R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.StylePriority.UsePadding = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.57619331909210228R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.StylePriority.UsePadding = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.55260927741239398R
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 2.0!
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel14, Me.XrLabel12, Me.ctxtReportHeader, Me.ctxtState, Me.ctxtReportCompanyName, Me.ctxtCityPinCode, Me.XrShape4, Me.XrShape5, Me.ctxtReportNo, Me.ntxtReportRepNo, Me.ctxtReportPageNo, Me.ntxtReportRunTime, Me.logoReportHeader, Me.ntxtReportPageno, Me.ctxtReportRunDate, Me.ctxtAddress123, Me.ctxtReportRunTime, Me.dtxtReportRunDate, Me.XrLabel1, Me.XrLabel5, Me.XrLabel16, Me.XrRptlbl4, Me.XrLabel7, Me.XrLabel8})
        Me.ReportHeader.HeightF = 214.3335!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel12
        '
        Me.XrLabel12.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel12.BorderColor = System.Drawing.Color.Black
        Me.XrLabel12.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel12.CanGrow = False
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(10.61687!, 205.1668!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(757.8333!, 9.166641!)
        Me.XrLabel12.StyleName = "ControlStyleFooter"
        Me.XrLabel12.StylePriority.UseBorderColor = False
        Me.XrLabel12.StylePriority.UseBorders = False
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UsePadding = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(10.29175!, 37.83338!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(755.8331!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "ctxtReportHeader"
        '
        'ctxtState
        '
        Me.ctxtState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtState.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(10.29175!, 132.84!)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(525.0001!, 15.0!)
        Me.ctxtState.StylePriority.UseBackColor = False
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.StylePriority.UseTextAlignment = False
        Me.ctxtState.Text = "ctxtState"
        Me.ctxtState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(10.29175!, 72.79!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(755.8331!, 23.0!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtCityPinCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(10.29175!, 116.73!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(524.9999!, 15.0!)
        Me.ctxtCityPinCode.StylePriority.UseBackColor = False
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.StylePriority.UseTextAlignment = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        Me.ctxtCityPinCode.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrShape4
        '
        Me.XrShape4.Angle = 270
        Me.XrShape4.BackColor = System.Drawing.Color.Empty
        Me.XrShape4.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape4.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrShape4.BorderWidth = 1.0!
        Me.XrShape4.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape4.LocationFloat = New DevExpress.Utils.PointFloat(9.999981!, 151.79!)
        Me.XrShape4.Name = "XrShape4"
        Me.XrShape4.Shape = ShapeLine1
        Me.XrShape4.SizeF = New System.Drawing.SizeF(758.45!, 2.0!)
        Me.XrShape4.StylePriority.UseBackColor = False
        Me.XrShape4.StylePriority.UseBorderColor = False
        Me.XrShape4.StylePriority.UseBorders = False
        Me.XrShape4.StylePriority.UseBorderWidth = False
        Me.XrShape4.StylePriority.UseForeColor = False
        '
        'XrShape5
        '
        Me.XrShape5.Angle = 270
        Me.XrShape5.BackColor = System.Drawing.Color.Empty
        Me.XrShape5.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape5.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrShape5.BorderWidth = 1.0!
        Me.XrShape5.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape5.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 59.73167!)
        Me.XrShape5.Name = "XrShape5"
        Me.XrShape5.Shape = ShapeLine2
        Me.XrShape5.SizeF = New System.Drawing.SizeF(756.1249!, 8.058296!)
        Me.XrShape5.StylePriority.UseBackColor = False
        Me.XrShape5.StylePriority.UseBorderColor = False
        Me.XrShape5.StylePriority.UseBorders = False
        Me.XrShape5.StylePriority.UseBorderWidth = False
        Me.XrShape5.StylePriority.UseForeColor = False
        '
        'ctxtReportNo
        '
        Me.ctxtReportNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportNo.CanGrow = False
        Me.ctxtReportNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(647.7499!, 10.0!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = "Report : "
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(688.7499!, 10.0!)
        Me.ntxtReportRepNo.Name = "ntxtReportRepNo"
        Me.ntxtReportRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtReportRepNo.StylePriority.UseFont = False
        Me.ntxtReportRepNo.Text = "ntxtReportRepNo"
        '
        'ctxtReportPageNo
        '
        Me.ctxtReportPageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportPageNo.CanGrow = False
        Me.ctxtReportPageNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportPageNo.LocationFloat = New DevExpress.Utils.PointFloat(441.0001!, 10.0!)
        Me.ctxtReportPageNo.Name = "ctxtReportPageNo"
        Me.ctxtReportPageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportPageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportPageNo.StylePriority.UseBorderColor = False
        Me.ctxtReportPageNo.StylePriority.UseFont = False
        Me.ctxtReportPageNo.Text = "Page No. :"
        '
        'ntxtReportRunTime
        '
        Me.ntxtReportRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRunTime.Format = "{0:hh:mm:ss tt}"
        Me.ntxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(278.3333!, 10.0!)
        Me.ntxtReportRunTime.Name = "ntxtReportRunTime"
        Me.ntxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtReportRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtReportRunTime.StylePriority.UseFont = False
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(704.0839!, 91.83998!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ntxtReportPageno
        '
        Me.ntxtReportPageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportPageno.LocationFloat = New DevExpress.Utils.PointFloat(501.0001!, 10.0!)
        Me.ntxtReportPageno.Name = "ntxtReportPageno"
        Me.ntxtReportPageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportPageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtReportPageno.StylePriority.UseFont = False
        '
        'ctxtReportRunDate
        '
        Me.ctxtReportRunDate.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunDate.CanGrow = False
        Me.ctxtReportRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.0!)
        Me.ctxtReportRunDate.Name = "ctxtReportRunDate"
        Me.ctxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunDate.StylePriority.UseBorderColor = False
        Me.ctxtReportRunDate.StylePriority.UseFont = False
        Me.ctxtReportRunDate.Text = "Run Date : "
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtAddress123.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(10.29175!, 100.23!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(525.0!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseBackColor = False
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.StylePriority.UseTextAlignment = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        Me.ctxtAddress123.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportRunTime
        '
        Me.ctxtReportRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunTime.CanGrow = False
        Me.ctxtReportRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(218.3333!, 10.0!)
        Me.ctxtReportRunTime.Name = "ctxtReportRunTime"
        Me.ctxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunTime.StylePriority.UseBorderColor = False
        Me.ctxtReportRunTime.StylePriority.UseFont = False
        Me.ctxtReportRunTime.Text = "Run Time :"
        '
        'dtxtReportRunDate
        '
        Me.dtxtReportRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtReportRunDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(70.00002!, 10.0!)
        Me.dtxtReportRunDate.Name = "dtxtReportRunDate"
        Me.dtxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtReportRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtReportRunDate.StylePriority.UseFont = False
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.Empty
        Me.XrLabel1.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel1.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(10.61687!, 170.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(94.16699!, 35.16667!)
        Me.XrLabel1.StyleName = "ControlStyleHeader"
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseBorderDashStyle = False
        Me.XrLabel1.StylePriority.UseBorders = False
        Me.XrLabel1.StylePriority.UseBorderWidth = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UsePadding = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "Client Code"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.Empty
        Me.XrLabel5.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(104.7838!, 170.0001!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(173.5495!, 35.16666!)
        Me.XrLabel5.StyleName = "ControlStyleHeader"
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseBorderDashStyle = False
        Me.XrLabel5.StylePriority.UseBorders = False
        Me.XrLabel5.StylePriority.UseBorderWidth = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UsePadding = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "Name"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel16
        '
        Me.XrLabel16.BackColor = System.Drawing.Color.Empty
        Me.XrLabel16.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel16.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel16.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(278.3333!, 170.0001!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(79.16666!, 35.16667!)
        Me.XrLabel16.StyleName = "ControlStyleHeader"
        Me.XrLabel16.StylePriority.UseBorderColor = False
        Me.XrLabel16.StylePriority.UseBorderDashStyle = False
        Me.XrLabel16.StylePriority.UseBorders = False
        Me.XrLabel16.StylePriority.UseBorderWidth = False
        Me.XrLabel16.StylePriority.UseFont = False
        Me.XrLabel16.StylePriority.UsePadding = False
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "PAN"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl4
        '
        Me.XrRptlbl4.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl4.BorderColor = System.Drawing.Color.Empty
        Me.XrRptlbl4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl4.LocationFloat = New DevExpress.Utils.PointFloat(357.5!, 170.0001!)
        Me.XrRptlbl4.Name = "XrRptlbl4"
        Me.XrRptlbl4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl4.SizeF = New System.Drawing.SizeF(115.8333!, 35.16667!)
        Me.XrRptlbl4.StyleName = "ControlStyleHeader"
        Me.XrRptlbl4.StylePriority.UseBorderColor = False
        Me.XrRptlbl4.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl4.StylePriority.UseBorders = False
        Me.XrRptlbl4.StylePriority.UseBorderWidth = False
        Me.XrRptlbl4.StylePriority.UseFont = False
        Me.XrRptlbl4.StylePriority.UsePadding = False
        Me.XrRptlbl4.StylePriority.UseTextAlignment = False
        Me.XrRptlbl4.Text = "KRA Application Date"
        Me.XrRptlbl4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.Empty
        Me.XrLabel7.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(473.3333!, 170.0001!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(109.9585!, 35.16667!)
        Me.XrLabel7.StyleName = "ControlStyleHeader"
        Me.XrLabel7.StylePriority.UseBorderColor = False
        Me.XrLabel7.StylePriority.UseBorderDashStyle = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseBorderWidth = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UsePadding = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Response Import Date"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.BackColor = System.Drawing.Color.Empty
        Me.XrLabel8.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(581.7089!, 170.0001!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(107.0411!, 35.16667!)
        Me.XrLabel8.StyleName = "ControlStyleHeader"
        Me.XrLabel8.StylePriority.UseBorderColor = False
        Me.XrLabel8.StylePriority.UseBorderDashStyle = False
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseBorderWidth = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UsePadding = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Acknowledgement No"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel13, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel3, Me.XrLabel4, Me.XrLabel6, Me.ctxtPageRunTime, Me.XrLabel2, Me.ctxtPageHeader, Me.LogoPageHeader, Me.ntxtPagePageno, Me.ntxtPageRepNo, Me.ctxtPagePageNo, Me.ntxtPageRunTime, Me.ctxtPageCompanyName, Me.dtxtPageRunDate, Me.ctxtPageRunDate, Me.XrLabel15})
        Me.PageHeader.HeightF = 151.6666!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'XrLabel13
        '
        Me.XrLabel13.BackColor = System.Drawing.Color.LightGray
        Me.XrLabel13.BorderColor = System.Drawing.Color.Black
        Me.XrLabel13.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel13.CanGrow = False
        Me.XrLabel13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(10.61687!, 142.4999!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(757.8333!, 9.166641!)
        Me.XrLabel13.StyleName = "ControlStyleFooter"
        Me.XrLabel13.StylePriority.UseBorderColor = False
        Me.XrLabel13.StylePriority.UseBorders = False
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UsePadding = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.BackColor = System.Drawing.Color.Empty
        Me.XrLabel9.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(278.3333!, 107.3332!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(79.16666!, 35.16667!)
        Me.XrLabel9.StyleName = "ControlStyleHeader"
        Me.XrLabel9.StylePriority.UseBorderColor = False
        Me.XrLabel9.StylePriority.UseBorderDashStyle = False
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.StylePriority.UseBorderWidth = False
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UsePadding = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "PAN"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.Empty
        Me.XrLabel10.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(104.7837!, 107.3333!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(173.5496!, 35.16666!)
        Me.XrLabel10.StyleName = "ControlStyleHeader"
        Me.XrLabel10.StylePriority.UseBorderColor = False
        Me.XrLabel10.StylePriority.UseBorderDashStyle = False
        Me.XrLabel10.StylePriority.UseBorders = False
        Me.XrLabel10.StylePriority.UseBorderWidth = False
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UsePadding = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "Name"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel11
        '
        Me.XrLabel11.BackColor = System.Drawing.Color.Empty
        Me.XrLabel11.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel11.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(10.61672!, 107.3332!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(94.16699!, 35.16667!)
        Me.XrLabel11.StyleName = "ControlStyleHeader"
        Me.XrLabel11.StylePriority.UseBorderColor = False
        Me.XrLabel11.StylePriority.UseBorderDashStyle = False
        Me.XrLabel11.StylePriority.UseBorders = False
        Me.XrLabel11.StylePriority.UseBorderWidth = False
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UsePadding = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "Client Code"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel3
        '
        Me.XrLabel3.BackColor = System.Drawing.Color.Empty
        Me.XrLabel3.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel3.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(583.2919!, 107.3332!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(108.3748!, 35.16668!)
        Me.XrLabel3.StyleName = "ControlStyleHeader"
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseBorderDashStyle = False
        Me.XrLabel3.StylePriority.UseBorders = False
        Me.XrLabel3.StylePriority.UseBorderWidth = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UsePadding = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "Acknowledgement No"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel4
        '
        Me.XrLabel4.BackColor = System.Drawing.Color.Empty
        Me.XrLabel4.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(473.3334!, 107.3332!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(109.9585!, 35.16667!)
        Me.XrLabel4.StyleName = "ControlStyleHeader"
        Me.XrLabel4.StylePriority.UseBorderColor = False
        Me.XrLabel4.StylePriority.UseBorderDashStyle = False
        Me.XrLabel4.StylePriority.UseBorders = False
        Me.XrLabel4.StylePriority.UseBorderWidth = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UsePadding = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Response Import Date"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel6
        '
        Me.XrLabel6.BackColor = System.Drawing.Color.Empty
        Me.XrLabel6.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(357.5!, 107.3333!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(115.8333!, 35.16667!)
        Me.XrLabel6.StyleName = "ControlStyleHeader"
        Me.XrLabel6.StylePriority.UseBorderColor = False
        Me.XrLabel6.StylePriority.UseBorderDashStyle = False
        Me.XrLabel6.StylePriority.UseBorders = False
        Me.XrLabel6.StylePriority.UseBorderWidth = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UsePadding = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "KRA Application Date"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ctxtPageRunTime
        '
        Me.ctxtPageRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPageRunTime.CanGrow = False
        Me.ctxtPageRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(218.3333!, 10.33335!)
        Me.ctxtPageRunTime.Name = "ctxtPageRunTime"
        Me.ctxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPageRunTime.StylePriority.UseBorderColor = False
        Me.ctxtPageRunTime.StylePriority.UseFont = False
        Me.ctxtPageRunTime.Text = "Run Time :"
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel2.CanGrow = False
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(650.6667!, 9.666646!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "Report : "
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(10.61687!, 34.99997!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(652.1252!, 17.99999!)
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = "ctxtPageHeader"
        '
        'LogoPageHeader
        '
        Me.LogoPageHeader.Image = CType(resources.GetObject("LogoPageHeader.Image"), System.Drawing.Image)
        Me.LogoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(704.0839!, 34.99997!)
        Me.LogoPageHeader.Name = "LogoPageHeader"
        Me.LogoPageHeader.SizeF = New System.Drawing.SizeF(68.0!, 56.00002!)
        Me.LogoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(501.0001!, 9.666646!)
        Me.ntxtPagePageno.Name = "ntxtPagePageno"
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(691.6667!, 9.666646!)
        Me.ntxtPageRepNo.Name = "ntxtPageRepNo"
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = "ntxtPageRepNo"
        '
        'ctxtPagePageNo
        '
        Me.ctxtPagePageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageNo.CanGrow = False
        Me.ctxtPagePageNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(441.0001!, 9.666646!)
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
        Me.ntxtPageRunTime.LocationFloat = New DevExpress.Utils.PointFloat(278.3333!, 10.33335!)
        Me.ntxtPageRunTime.Name = "ntxtPageRunTime"
        Me.ntxtPageRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtPageRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtPageRunTime.StylePriority.UseFont = False
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(10.61687!, 67.99998!)
        Me.ctxtPageCompanyName.Name = "ctxtPageCompanyName"
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(652.1254!, 23.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = "ctxtPageCompanyName"
        '
        'dtxtPageRunDate
        '
        Me.dtxtPageRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtPageRunDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(70.0!, 10.0!)
        Me.dtxtPageRunDate.Name = "dtxtPageRunDate"
        Me.dtxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtPageRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtPageRunDate.StylePriority.UseFont = False
        '
        'ctxtPageRunDate
        '
        Me.ctxtPageRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageRunDate.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.0!)
        Me.ctxtPageRunDate.Name = "ctxtPageRunDate"
        Me.ctxtPageRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.16665!)
        Me.ctxtPageRunDate.StylePriority.UseFont = False
        Me.ctxtPageRunDate.Text = "Run Date"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtTotal})
        Me.ReportFooter.HeightF = 25.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'ctxtTotal
        '
        Me.ctxtTotal.BackColor = System.Drawing.Color.Empty
        Me.ctxtTotal.BorderColor = System.Drawing.Color.Empty
        Me.ctxtTotal.Borders = CType(0, DevExpress.XtraPrinting.BorderSide)
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(10.29175!, 0.0!)
        Me.ctxtTotal.Name = "ctxtTotal"
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(758.1584!, 25.0!)
        Me.ctxtTotal.StyleName = "ControlStyleFooter"
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorderDashStyle = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseBorderWidth = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.StylePriority.UseTextAlignment = False
        Me.ctxtTotal.Text = "Total No. Of  Records"
        Me.ctxtTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ControlStyleEven
        '
        Me.ControlStyleEven.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ControlStyleEven.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlStyleEven.Name = "ControlStyleEven"
        Me.ControlStyleEven.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 0, 0, 0, 100.0!)
        Me.ControlStyleEven.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ControlStyleOdd
        '
        Me.ControlStyleOdd.BackColor = System.Drawing.Color.White
        Me.ControlStyleOdd.Name = "ControlStyleOdd"
        Me.ControlStyleOdd.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ControlStyleHeader
        '
        Me.ControlStyleHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.ControlStyleHeader.ForeColor = System.Drawing.Color.White
        Me.ControlStyleHeader.Name = "ControlStyleHeader"
        Me.ControlStyleHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ControlStyleFooter
        '
        Me.ControlStyleFooter.BackColor = System.Drawing.Color.DarkOrange
        Me.ControlStyleFooter.ForeColor = System.Drawing.Color.White
        Me.ControlStyleFooter.Name = "ControlStyleFooter"
        Me.ControlStyleFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'XrLabel14
        '
        Me.XrLabel14.BackColor = System.Drawing.Color.Empty
        Me.XrLabel14.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(688.7499!, 170.0001!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(79.16666!, 35.16667!)
        Me.XrLabel14.StyleName = "ControlStyleHeader"
        Me.XrLabel14.StylePriority.UseBorderColor = False
        Me.XrLabel14.StylePriority.UseBorderDashStyle = False
        Me.XrLabel14.StylePriority.UseBorders = False
        Me.XrLabel14.StylePriority.UseBorderWidth = False
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UsePadding = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "CVL KRA Status"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel15
        '
        Me.XrLabel15.BackColor = System.Drawing.Color.Empty
        Me.XrLabel15.BorderColor = System.Drawing.Color.Empty
        Me.XrLabel15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(689.2836!, 107.3332!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(79.16666!, 35.16667!)
        Me.XrLabel15.StyleName = "ControlStyleHeader"
        Me.XrLabel15.StylePriority.UseBorderColor = False
        Me.XrLabel15.StylePriority.UseBorderDashStyle = False
        Me.XrLabel15.StylePriority.UseBorders = False
        Me.XrLabel15.StylePriority.UseBorderWidth = False
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UsePadding = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "CVL KRA Status"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.48863918780989035R
        '
        'ReportKRADetails
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter})
        Me.Margins = New System.Drawing.Printing.Margins(29, 29, 2, 100)
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.ControlStyleEven, Me.ControlStyleOdd, Me.ControlStyleHeader, Me.ControlStyleFooter})
        Me.Version = "13.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents ctxtPageRunTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LogoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ntxtPagePageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ntxtPageRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPagePageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPageRunTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtPageRunDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageRunDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents ctxtTotal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCityPinCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrShape4 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents XrShape5 As DevExpress.XtraReports.UI.XRShape
    Friend WithEvents ctxtReportNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportPageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportRunTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents logoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ntxtReportPageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtReportRunDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtAddress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportRunTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtReportRunDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrRptlbl4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ControlStyleEven As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents ControlStyleOdd As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents ControlStyleHeader As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents ControlStyleFooter As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
End Class
