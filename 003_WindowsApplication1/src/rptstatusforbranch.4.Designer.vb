<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptstatusforbranch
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

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptstatusforbranch))
        Dim ShapeLine1 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
        Dim ShapeLine2 As DevExpress.XtraPrinting.Shape.ShapeLine = New DevExpress.XtraPrinting.Shape.ShapeLine()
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
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtReportRunDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportRunDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrShape2 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrShape3 = New DevExpress.XtraReports.UI.XRShape()
        Me.XrRptlbl15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrRptlbl12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportPageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportRunTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportRunTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportPageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrRptlbl5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrRptlbl2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ControlStyleEven = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleHeader = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.ControlStyleFooter = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.logoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPagePageNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ctxtTotal = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.EvenStyleName = "ControlStyleEven"
        Me.XrTable1.Font = New System.Drawing.Font("Bookman Old Style", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1021.926!, 25.0!)
        Me.XrTable1.StylePriority.UseBorderColor = False
        Me.XrTable1.StylePriority.UseBorderDashStyle = False
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseBorderWidth = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UsePadding = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10})
        Me.XrTableRow1.Font = New System.Drawing.Font("Times New Roman", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.StylePriority.UseBorders = False
        Me.XrTableRow1.StylePriority.UseFont = False
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell1.EvenStyleName = "ControlStyleEven"
        Me.XrTableCell1.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.StylePriority.UseFont = False
        Me.XrTableCell1.StylePriority.UsePadding = False
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.24547356034141207R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.CanGrow = False
        Me.XrTableCell2.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseFont = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 0.32407551842014803R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.CanGrow = False
        Me.XrTableCell3.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseFont = False
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.3188910373709892R
        Me.XrTableCell3.XlsxFormatString = ""
        '
        'XrTableCell4
        '
        Me.XrTableCell4.CanGrow = False
        Me.XrTableCell4.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 3, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UseFont = False
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.8370910215770687R
        Me.XrTableCell4.WordWrap = False
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseFont = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 0.28970926696494786R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseFont = False
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 0.26478508743628004R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseFont = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.5294798968151687R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseFont = False
        Me.XrTableCell8.Text = "XrTableCell8"
        Me.XrTableCell8.Weight = 0.3246657707551176R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseFont = False
        Me.XrTableCell9.Text = "XrTableCell9"
        Me.XrTableCell9.Weight = 0.3869145966716385R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseFont = False
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 0.2990539171229135R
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
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtCityPinCode, Me.ctxtReportHeader, Me.ctxtState, Me.ctxtReportCompanyName, Me.dtxtReportRunDate, Me.ctxtReportRunDate, Me.ctxtAddress123, Me.XrShape2, Me.XrShape3, Me.XrRptlbl15, Me.ntxtReportRepNo, Me.XrRptlbl7, Me.ctxtReportNo, Me.XrRptlbl10, Me.XrRptlbl8, Me.XrRptlbl11, Me.XrLabel5, Me.logoReportHeader, Me.XrRptlbl12, Me.XrRptlbl6, Me.ctxtReportPageNo, Me.ntxtReportRunTime, Me.ctxtReportRunTime, Me.ntxtReportPageno, Me.XrRptlbl5, Me.XrRptlbl1, Me.XrRptlbl2})
        Me.ReportHeader.HeightF = 231.6041!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtCityPinCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 131.1308!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(524.9999!, 15.0!)
        Me.ctxtCityPinCode.StylePriority.UseBackColor = False
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.StylePriority.UseTextAlignment = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        Me.ctxtCityPinCode.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New System.Drawing.Font("Times New Roman", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 41.94431!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(992.5!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "ctxtReportHeader"
        '
        'ctxtState
        '
        Me.ctxtState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ctxtState.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 148.1326!)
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
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 77.79256!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(992.5!, 22.99999!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'dtxtReportRunDate
        '
        Me.dtxtReportRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtReportRunDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(92.36014!, 15.06257!)
        Me.dtxtReportRunDate.Name = "dtxtReportRunDate"
        Me.dtxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtReportRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtReportRunDate.StylePriority.UseFont = False
        '
        'ctxtReportRunDate
        '
        Me.ctxtReportRunDate.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunDate.CanGrow = False
        Me.ctxtReportRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(32.36013!, 15.06257!)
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
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 114.6309!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(525.0!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseBackColor = False
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.StylePriority.UseTextAlignment = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        Me.ctxtAddress123.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrShape2
        '
        Me.XrShape2.Angle = 270
        Me.XrShape2.BackColor = System.Drawing.Color.Empty
        Me.XrShape2.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape2.BorderWidth = 1.0!
        Me.XrShape2.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 173.4659!)
        Me.XrShape2.Name = "XrShape2"
        Me.XrShape2.Shape = ShapeLine1
        Me.XrShape2.SizeF = New System.Drawing.SizeF(1021.926!, 8.608337!)
        Me.XrShape2.StylePriority.UseBackColor = False
        Me.XrShape2.StylePriority.UseBorderColor = False
        Me.XrShape2.StylePriority.UseBorders = False
        Me.XrShape2.StylePriority.UseBorderWidth = False
        Me.XrShape2.StylePriority.UseForeColor = False
        '
        'XrShape3
        '
        Me.XrShape3.Angle = 270
        Me.XrShape3.BackColor = System.Drawing.Color.Empty
        Me.XrShape3.BorderColor = System.Drawing.Color.Maroon
        Me.XrShape3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrShape3.BorderWidth = 1.0!
        Me.XrShape3.ForeColor = System.Drawing.Color.LightGray
        Me.XrShape3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 65.94259!)
        Me.XrShape3.Name = "XrShape3"
        Me.XrShape3.Shape = ShapeLine2
        Me.XrShape3.SizeF = New System.Drawing.SizeF(1021.926!, 11.84998!)
        Me.XrShape3.StylePriority.UseBackColor = False
        Me.XrShape3.StylePriority.UseBorderColor = False
        Me.XrShape3.StylePriority.UseBorders = False
        Me.XrShape3.StylePriority.UseBorderWidth = False
        Me.XrShape3.StylePriority.UseForeColor = False
        '
        'XrRptlbl15
        '
        Me.XrRptlbl15.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl15.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl15.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl15.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl15.LocationFloat = New DevExpress.Utils.PointFloat(930.2592!, 193.0972!)
        Me.XrRptlbl15.Name = "XrRptlbl15"
        Me.XrRptlbl15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl15.SizeF = New System.Drawing.SizeF(91.66669!, 29.3401!)
        Me.XrRptlbl15.StyleName = "ControlStyleHeader"
        Me.XrRptlbl15.StylePriority.UseBorderColor = False
        Me.XrRptlbl15.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl15.StylePriority.UseBorders = False
        Me.XrRptlbl15.StylePriority.UseBorderWidth = False
        Me.XrRptlbl15.StylePriority.UseFont = False
        Me.XrRptlbl15.StylePriority.UsePadding = False
        Me.XrRptlbl15.StylePriority.UseTextAlignment = False
        Me.XrRptlbl15.Text = "Status Date"
        Me.XrRptlbl15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(751.571!, 15.06257!)
        Me.ntxtReportRepNo.Name = "ntxtReportRepNo"
        Me.ntxtReportRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtReportRepNo.StylePriority.UseFont = False
        Me.ntxtReportRepNo.Text = "ntxtReportRepNo"
        '
        'XrRptlbl7
        '
        Me.XrRptlbl7.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl7.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl7.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl7.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl7.LocationFloat = New DevExpress.Utils.PointFloat(445.7636!, 193.0975!)
        Me.XrRptlbl7.Name = "XrRptlbl7"
        Me.XrRptlbl7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl7.SizeF = New System.Drawing.SizeF(80.83334!, 29.34012!)
        Me.XrRptlbl7.StyleName = "ControlStyleHeader"
        Me.XrRptlbl7.StylePriority.UseBorderColor = False
        Me.XrRptlbl7.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl7.StylePriority.UseBorders = False
        Me.XrRptlbl7.StylePriority.UseBorderWidth = False
        Me.XrRptlbl7.StylePriority.UseFont = False
        Me.XrRptlbl7.StylePriority.UsePadding = False
        Me.XrRptlbl7.StylePriority.UseTextAlignment = False
        Me.XrRptlbl7.Text = "Branch Code "
        Me.XrRptlbl7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ctxtReportNo
        '
        Me.ctxtReportNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportNo.CanGrow = False
        Me.ctxtReportNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(710.5711!, 15.06257!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = "Report : "
        '
        'XrRptlbl10
        '
        Me.XrRptlbl10.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl10.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl10.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl10.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl10.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl10.LocationFloat = New DevExpress.Utils.PointFloat(596.5966!, 193.0975!)
        Me.XrRptlbl10.Name = "XrRptlbl10"
        Me.XrRptlbl10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl10.SizeF = New System.Drawing.SizeF(143.9001!, 29.34006!)
        Me.XrRptlbl10.StyleName = "ControlStyleHeader"
        Me.XrRptlbl10.StylePriority.UseBorderColor = False
        Me.XrRptlbl10.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl10.StylePriority.UseBorders = False
        Me.XrRptlbl10.StylePriority.UseBorderWidth = False
        Me.XrRptlbl10.StylePriority.UseFont = False
        Me.XrRptlbl10.StylePriority.UsePadding = False
        Me.XrRptlbl10.StylePriority.UseTextAlignment = False
        Me.XrRptlbl10.Text = "Email ID"
        Me.XrRptlbl10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl8
        '
        Me.XrRptlbl8.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl8.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl8.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl8.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl8.LocationFloat = New DevExpress.Utils.PointFloat(526.597!, 193.1042!)
        Me.XrRptlbl8.Name = "XrRptlbl8"
        Me.XrRptlbl8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl8.SizeF = New System.Drawing.SizeF(69.99951!, 29.3401!)
        Me.XrRptlbl8.StyleName = "ControlStyleHeader"
        Me.XrRptlbl8.StylePriority.UseBorderColor = False
        Me.XrRptlbl8.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl8.StylePriority.UseBorders = False
        Me.XrRptlbl8.StylePriority.UseBorderWidth = False
        Me.XrRptlbl8.StylePriority.UseFont = False
        Me.XrRptlbl8.StylePriority.UsePadding = False
        Me.XrRptlbl8.StylePriority.UseTextAlignment = False
        Me.XrRptlbl8.Text = "Operator"
        Me.XrRptlbl8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl11
        '
        Me.XrRptlbl11.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl11.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl11.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl11.LocationFloat = New DevExpress.Utils.PointFloat(740.4967!, 193.1042!)
        Me.XrRptlbl11.Name = "XrRptlbl11"
        Me.XrRptlbl11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl11.SizeF = New System.Drawing.SizeF(84.59235!, 29.34006!)
        Me.XrRptlbl11.StyleName = "ControlStyleHeader"
        Me.XrRptlbl11.StylePriority.UseBorderColor = False
        Me.XrRptlbl11.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl11.StylePriority.UseBorders = False
        Me.XrRptlbl11.StylePriority.UseBorderWidth = False
        Me.XrRptlbl11.StylePriority.UseFont = False
        Me.XrRptlbl11.StylePriority.UsePadding = False
        Me.XrRptlbl11.StylePriority.UseTextAlignment = False
        Me.XrRptlbl11.Text = "Mobile"
        Me.XrRptlbl11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel5
        '
        Me.XrLabel5.BackColor = System.Drawing.Color.DarkOrange
        Me.XrLabel5.BorderColor = System.Drawing.Color.Black
        Me.XrLabel5.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 222.4375!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(1021.926!, 9.166641!)
        Me.XrLabel5.StylePriority.UseBackColor = False
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseBorders = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UsePadding = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(899.4584!, 107.1326!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrRptlbl12
        '
        Me.XrRptlbl12.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl12.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl12.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl12.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl12.LocationFloat = New DevExpress.Utils.PointFloat(825.0891!, 193.0972!)
        Me.XrRptlbl12.Name = "XrRptlbl12"
        Me.XrRptlbl12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl12.SizeF = New System.Drawing.SizeF(105.1701!, 29.34006!)
        Me.XrRptlbl12.StyleName = "ControlStyleHeader"
        Me.XrRptlbl12.StylePriority.UseBorderColor = False
        Me.XrRptlbl12.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl12.StylePriority.UseBorders = False
        Me.XrRptlbl12.StylePriority.UseBorderWidth = False
        Me.XrRptlbl12.StylePriority.UseFont = False
        Me.XrRptlbl12.StylePriority.UsePadding = False
        Me.XrRptlbl12.StylePriority.UseTextAlignment = False
        Me.XrRptlbl12.Text = "Status"
        Me.XrRptlbl12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl6
        '
        Me.XrRptlbl6.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl6.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl6.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl6.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl6.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl6.LocationFloat = New DevExpress.Utils.PointFloat(65.66667!, 193.0975!)
        Me.XrRptlbl6.Name = "XrRptlbl6"
        Me.XrRptlbl6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl6.SizeF = New System.Drawing.SizeF(80.83331!, 29.34006!)
        Me.XrRptlbl6.StyleName = "ControlStyleHeader"
        Me.XrRptlbl6.StylePriority.UseBorderColor = False
        Me.XrRptlbl6.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl6.StylePriority.UseBorders = False
        Me.XrRptlbl6.StylePriority.UseBorderWidth = False
        Me.XrRptlbl6.StylePriority.UseFont = False
        Me.XrRptlbl6.StylePriority.UsePadding = False
        Me.XrRptlbl6.StylePriority.UseTextAlignment = False
        Me.XrRptlbl6.Text = "Inward date"
        Me.XrRptlbl6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ctxtReportPageNo
        '
        Me.ctxtReportPageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportPageNo.CanGrow = False
        Me.ctxtReportPageNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportPageNo.LocationFloat = New DevExpress.Utils.PointFloat(504.7631!, 15.06257!)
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
        Me.ntxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(311.5964!, 15.06257!)
        Me.ntxtReportRunTime.Name = "ntxtReportRunTime"
        Me.ntxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtReportRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtReportRunTime.StylePriority.UseFont = False
        '
        'ctxtReportRunTime
        '
        Me.ctxtReportRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunTime.CanGrow = False
        Me.ctxtReportRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(251.5964!, 15.06257!)
        Me.ctxtReportRunTime.Name = "ctxtReportRunTime"
        Me.ctxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunTime.StylePriority.UseBorderColor = False
        Me.ctxtReportRunTime.StylePriority.UseFont = False
        Me.ctxtReportRunTime.Text = "Run Time :"
        '
        'ntxtReportPageno
        '
        Me.ntxtReportPageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportPageno.LocationFloat = New DevExpress.Utils.PointFloat(564.7631!, 15.06257!)
        Me.ntxtReportPageno.Name = "ntxtReportPageno"
        Me.ntxtReportPageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportPageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtReportPageno.StylePriority.UseFont = False
        '
        'XrRptlbl5
        '
        Me.XrRptlbl5.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl5.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl5.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl5.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl5.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl5.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 193.1042!)
        Me.XrRptlbl5.Name = "XrRptlbl5"
        Me.XrRptlbl5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl5.SizeF = New System.Drawing.SizeF(65.66667!, 29.34006!)
        Me.XrRptlbl5.StyleName = "ControlStyleHeader"
        Me.XrRptlbl5.StylePriority.UseBorderColor = False
        Me.XrRptlbl5.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl5.StylePriority.UseBorders = False
        Me.XrRptlbl5.StylePriority.UseBorderWidth = False
        Me.XrRptlbl5.StylePriority.UseFont = False
        Me.XrRptlbl5.StylePriority.UsePadding = False
        Me.XrRptlbl5.StylePriority.UseTextAlignment = False
        Me.XrRptlbl5.Text = "Inward No"
        Me.XrRptlbl5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl1
        '
        Me.XrRptlbl1.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl1.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrRptlbl1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl1.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl1.LocationFloat = New DevExpress.Utils.PointFloat(146.5!, 193.0955!)
        Me.XrRptlbl1.Name = "XrRptlbl1"
        Me.XrRptlbl1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl1.SizeF = New System.Drawing.SizeF(91.16672!, 29.34175!)
        Me.XrRptlbl1.StyleName = "ControlStyleHeader"
        Me.XrRptlbl1.StylePriority.UseBorderColor = False
        Me.XrRptlbl1.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl1.StylePriority.UseBorders = False
        Me.XrRptlbl1.StylePriority.UseBorderWidth = False
        Me.XrRptlbl1.StylePriority.UseFont = False
        Me.XrRptlbl1.StylePriority.UsePadding = False
        Me.XrRptlbl1.StylePriority.UseTextAlignment = False
        Me.XrRptlbl1.Text = "Client Code"
        Me.XrRptlbl1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrRptlbl2
        '
        Me.XrRptlbl2.BackColor = System.Drawing.Color.Empty
        Me.XrRptlbl2.BorderColor = System.Drawing.Color.Transparent
        Me.XrRptlbl2.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrRptlbl2.EvenStyleName = "ControlStyleHeader"
        Me.XrRptlbl2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrRptlbl2.ForeColor = System.Drawing.Color.Black
        Me.XrRptlbl2.LocationFloat = New DevExpress.Utils.PointFloat(237.6667!, 193.1042!)
        Me.XrRptlbl2.Name = "XrRptlbl2"
        Me.XrRptlbl2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrRptlbl2.SizeF = New System.Drawing.SizeF(208.097!, 29.34006!)
        Me.XrRptlbl2.StyleName = "ControlStyleHeader"
        Me.XrRptlbl2.StylePriority.UseBorderColor = False
        Me.XrRptlbl2.StylePriority.UseBorderDashStyle = False
        Me.XrRptlbl2.StylePriority.UseBorders = False
        Me.XrRptlbl2.StylePriority.UseBorderWidth = False
        Me.XrRptlbl2.StylePriority.UseFont = False
        Me.XrRptlbl2.StylePriority.UsePadding = False
        Me.XrRptlbl2.StylePriority.UseTextAlignment = False
        Me.XrRptlbl2.Text = "Client Name"
        Me.XrRptlbl2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'ControlStyleEven
        '
        Me.ControlStyleEven.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ControlStyleEven.Name = "ControlStyleEven"
        Me.ControlStyleEven.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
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
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel12, Me.XrLabel11, Me.XrLabel13, Me.XrLabel15, Me.XrLabel14, Me.XrLabel10, Me.XrLabel6, Me.XrLabel4, Me.XrLabel7, Me.XrLabel9, Me.XrLabel8, Me.XrLabel2, Me.XrPageInfo2, Me.XrLabel3, Me.logoPageHeader, Me.ntxtPageRepNo, Me.XrLabel1, Me.ctxtPagePageNo, Me.ntxtPagePageno, Me.ctxtPageCompanyName, Me.XrPageInfo1, Me.ctxtPageHeader})
        Me.PageHeader.HeightF = 135.0!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'XrLabel12
        '
        Me.XrLabel12.BackColor = System.Drawing.Color.Empty
        Me.XrLabel12.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel12.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel12.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel12.ForeColor = System.Drawing.Color.Black
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(526.5971!, 96.50007!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(69.99951!, 29.3401!)
        Me.XrLabel12.StyleName = "ControlStyleHeader"
        Me.XrLabel12.StylePriority.UseBorderColor = False
        Me.XrLabel12.StylePriority.UseBorderDashStyle = False
        Me.XrLabel12.StylePriority.UseBorders = False
        Me.XrLabel12.StylePriority.UseBorderWidth = False
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UsePadding = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "Operator"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel11
        '
        Me.XrLabel11.BackColor = System.Drawing.Color.Empty
        Me.XrLabel11.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel11.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.ForeColor = System.Drawing.Color.Black
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(740.4968!, 96.50007!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(84.59235!, 29.34006!)
        Me.XrLabel11.StyleName = "ControlStyleHeader"
        Me.XrLabel11.StylePriority.UseBorderColor = False
        Me.XrLabel11.StylePriority.UseBorderDashStyle = False
        Me.XrLabel11.StylePriority.UseBorders = False
        Me.XrLabel11.StylePriority.UseBorderWidth = False
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UsePadding = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "Mobile"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel13
        '
        Me.XrLabel13.BackColor = System.Drawing.Color.Empty
        Me.XrLabel13.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel13.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel13.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel13.ForeColor = System.Drawing.Color.Black
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(596.5966!, 96.49335!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(143.9001!, 29.34006!)
        Me.XrLabel13.StyleName = "ControlStyleHeader"
        Me.XrLabel13.StylePriority.UseBorderColor = False
        Me.XrLabel13.StylePriority.UseBorderDashStyle = False
        Me.XrLabel13.StylePriority.UseBorders = False
        Me.XrLabel13.StylePriority.UseBorderWidth = False
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UsePadding = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "Email ID"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel15
        '
        Me.XrLabel15.BackColor = System.Drawing.Color.Empty
        Me.XrLabel15.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel15.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel15.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel15.ForeColor = System.Drawing.Color.Black
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(930.2594!, 96.493!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(91.66669!, 29.3401!)
        Me.XrLabel15.StyleName = "ControlStyleHeader"
        Me.XrLabel15.StylePriority.UseBorderColor = False
        Me.XrLabel15.StylePriority.UseBorderDashStyle = False
        Me.XrLabel15.StylePriority.UseBorders = False
        Me.XrLabel15.StylePriority.UseBorderWidth = False
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UsePadding = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "Status Date"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel14
        '
        Me.XrLabel14.BackColor = System.Drawing.Color.Empty
        Me.XrLabel14.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel14.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel14.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel14.ForeColor = System.Drawing.Color.Black
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(445.7638!, 96.4933!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(80.83334!, 29.34012!)
        Me.XrLabel14.StyleName = "ControlStyleHeader"
        Me.XrLabel14.StylePriority.UseBorderColor = False
        Me.XrLabel14.StylePriority.UseBorderDashStyle = False
        Me.XrLabel14.StylePriority.UseBorders = False
        Me.XrLabel14.StylePriority.UseBorderWidth = False
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UsePadding = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "Branch Code "
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.DarkOrange
        Me.XrLabel10.BorderColor = System.Drawing.Color.Black
        Me.XrLabel10.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel10.CanGrow = False
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(0.0001207987!, 125.8333!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(1021.926!, 9.166641!)
        Me.XrLabel10.StylePriority.UseBackColor = False
        Me.XrLabel10.StylePriority.UseBorderColor = False
        Me.XrLabel10.StylePriority.UseBorders = False
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UsePadding = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.BackColor = System.Drawing.Color.Empty
        Me.XrLabel6.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel6.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.ForeColor = System.Drawing.Color.Black
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(146.5!, 96.49137!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(91.16681!, 29.34174!)
        Me.XrLabel6.StyleName = "ControlStyleHeader"
        Me.XrLabel6.StylePriority.UseBorderColor = False
        Me.XrLabel6.StylePriority.UseBorderDashStyle = False
        Me.XrLabel6.StylePriority.UseBorders = False
        Me.XrLabel6.StylePriority.UseBorderWidth = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UsePadding = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "Client Code"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel4
        '
        Me.XrLabel4.BackColor = System.Drawing.Color.Empty
        Me.XrLabel4.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel4.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel4.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.ForeColor = System.Drawing.Color.Black
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(237.6668!, 96.50007!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(208.097!, 29.34006!)
        Me.XrLabel4.StyleName = "ControlStyleHeader"
        Me.XrLabel4.StylePriority.UseBorderColor = False
        Me.XrLabel4.StylePriority.UseBorderDashStyle = False
        Me.XrLabel4.StylePriority.UseBorders = False
        Me.XrLabel4.StylePriority.UseBorderWidth = False
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UsePadding = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "Client Name"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel7
        '
        Me.XrLabel7.BackColor = System.Drawing.Color.Empty
        Me.XrLabel7.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel7.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel7.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.ForeColor = System.Drawing.Color.Black
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(0.0001207987!, 96.50007!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(65.66655!, 29.34006!)
        Me.XrLabel7.StyleName = "ControlStyleHeader"
        Me.XrLabel7.StylePriority.UseBorderColor = False
        Me.XrLabel7.StylePriority.UseBorderDashStyle = False
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseBorderWidth = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UsePadding = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "Inward No"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel9
        '
        Me.XrLabel9.BackColor = System.Drawing.Color.Empty
        Me.XrLabel9.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel9.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel9.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel9.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel9.ForeColor = System.Drawing.Color.Black
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(825.0892!, 96.493!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(105.1701!, 29.34006!)
        Me.XrLabel9.StyleName = "ControlStyleHeader"
        Me.XrLabel9.StylePriority.UseBorderColor = False
        Me.XrLabel9.StylePriority.UseBorderDashStyle = False
        Me.XrLabel9.StylePriority.UseBorders = False
        Me.XrLabel9.StylePriority.UseBorderWidth = False
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UsePadding = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "Status"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel8
        '
        Me.XrLabel8.BackColor = System.Drawing.Color.Empty
        Me.XrLabel8.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel8.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrLabel8.EvenStyleName = "ControlStyleHeader"
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel8.ForeColor = System.Drawing.Color.Black
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(65.66668!, 96.49335!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(80.83331!, 29.34006!)
        Me.XrLabel8.StyleName = "ControlStyleHeader"
        Me.XrLabel8.StylePriority.UseBorderColor = False
        Me.XrLabel8.StylePriority.UseBorderDashStyle = False
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseBorderWidth = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UsePadding = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "Inward date"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel2.CanGrow = False
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(251.5964!, 10.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UsePadding = False
        Me.XrLabel2.Text = "Run Time :"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrPageInfo2.Format = "{0:hh:mm:ss tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(311.5964!, 10.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.XrPageInfo2.StylePriority.UseFont = False
        Me.XrPageInfo2.StylePriority.UsePadding = False
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel3.CanGrow = False
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(710.5711!, 10.0!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.Text = "Report : "
        '
        'logoPageHeader
        '
        Me.logoPageHeader.Image = CType(resources.GetObject("logoPageHeader.Image"), System.Drawing.Image)
        Me.logoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(899.4584!, 24.99998!)
        Me.logoPageHeader.Name = "logoPageHeader"
        Me.logoPageHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(751.5709!, 10.0!)
        Me.ntxtPageRepNo.Name = "ntxtPageRepNo"
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = "ntxtPageRepNo"
        '
        'XrLabel1
        '
        Me.XrLabel1.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel1.CanGrow = False
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(32.36013!, 10.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UsePadding = False
        Me.XrLabel1.Text = "Run Date : "
        '
        'ctxtPagePageNo
        '
        Me.ctxtPagePageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageNo.CanGrow = False
        Me.ctxtPagePageNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPagePageNo.LocationFloat = New DevExpress.Utils.PointFloat(504.7631!, 10.0!)
        Me.ctxtPagePageNo.Name = "ctxtPagePageNo"
        Me.ctxtPagePageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageNo.StylePriority.UseBorderColor = False
        Me.ctxtPagePageNo.StylePriority.UseFont = False
        Me.ctxtPagePageNo.Text = "Page No. :"
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(564.7631!, 10.0!)
        Me.ntxtPagePageno.Name = "ntxtPagePageno"
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.CanShrink = True
        Me.ctxtPageCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(85, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 37.99998!)
        Me.ctxtPageCompanyName.Name = "ctxtPageCompanyName"
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(865.8333!, 20.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = "ctxtPageCompanyName"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrPageInfo1.Format = "{0:dd/MM/yyyy}"
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(92.36013!, 10.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UsePadding = False
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.AutoWidth = True
        Me.ctxtPageHeader.BackColor = System.Drawing.Color.Transparent
        Me.ctxtPageHeader.CanShrink = True
        Me.ctxtPageHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 62.99998!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.Scripts.OnBeforePrint = "XrLabel7_BeforePrint"
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(865.8333!, 18.0!)
        Me.ctxtPageHeader.StylePriority.UseBackColor = False
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = "ctxtPageHeader"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtTotal})
        Me.ReportFooter.HeightF = 25.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'ctxtTotal
        '
        Me.ctxtTotal.BackColor = System.Drawing.Color.LightGray
        Me.ctxtTotal.BorderColor = System.Drawing.Color.Black
        Me.ctxtTotal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.ctxtTotal.CanGrow = False
        Me.ctxtTotal.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.ctxtTotal.Name = "ctxtTotal"
        Me.ctxtTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(6, 2, 2, 2, 100.0!)
        Me.ctxtTotal.SizeF = New System.Drawing.SizeF(1006.667!, 25.0!)
        Me.ctxtTotal.StyleName = "ControlStyleFooter"
        Me.ctxtTotal.StylePriority.UseBorderColor = False
        Me.ctxtTotal.StylePriority.UseBorders = False
        Me.ctxtTotal.StylePriority.UseFont = False
        Me.ctxtTotal.StylePriority.UsePadding = False
        Me.ctxtTotal.StylePriority.UseTextAlignment = False
        Me.ctxtTotal.Text = "Total No. Of  Records"
        Me.ctxtTotal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'rptstatusforbranch
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader, Me.ReportFooter})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(24, 18, 0, 100)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.ControlStyleEven, Me.ControlStyleHeader, Me.ControlStyleFooter})
        Me.Version = "12.1"
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
