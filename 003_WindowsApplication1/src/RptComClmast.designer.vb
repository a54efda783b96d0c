<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptComClmast
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptComClmast))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.WinControlContainer1 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.gcConClmast = New DevExpress.XtraGrid.GridControl()
        Me.grVWClmast = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.ctxtReportHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtState = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtCityPinCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtAddress123 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ctxtReportTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtReportTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.dtxtReportDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtReportDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportPageno = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtReportPageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtPageDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPageTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.dtxtPageTime = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ctxtPagePageno = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.ctxtPageHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtPageCompanyName = New DevExpress.XtraReports.UI.XRLabel()
        Me.logoPageHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.ntxtPagePageno = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ntxtReportRepNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.ctxtReportNo = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ntxtPageRepNo = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.gcConClmast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVWClmast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.WinControlContainer1})
        Me.Detail.HeightF = 23.33333!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'WinControlContainer1
        '
        Me.WinControlContainer1.LocationFloat = New DevExpress.Utils.PointFloat(2.000039!, 0.0!)
        Me.WinControlContainer1.Name = "WinControlContainer1"
        Me.WinControlContainer1.SizeF = New System.Drawing.SizeF(97.99996!, 23.00001!)
        Me.WinControlContainer1.WinControl = Me.gcConClmast
        '
        'gcConClmast
        '
        Me.gcConClmast.Location = New System.Drawing.Point(0, 0)
        Me.gcConClmast.MainView = Me.grVWClmast
        Me.gcConClmast.Name = "gcConClmast"
        Me.gcConClmast.Size = New System.Drawing.Size(118, 28)
        Me.gcConClmast.TabIndex = 0
        Me.gcConClmast.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVWClmast})
        '
        'grVWClmast
        '
        Me.grVWClmast.GridControl = Me.gcConClmast
        Me.grVWClmast.Name = "grVWClmast"
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 10.33333!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(2.000001!, 109.5!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(950.8334!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "ctxtReportHeader"
        '
        'ctxtState
        '
        Me.ctxtState.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(2.000001!, 87.5!)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(950.8334!, 15.0!)
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.Text = "ctxtState"
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(2.000001!, 72.50001!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(950.8334!, 15.0!)
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(2.000001!, 57.50001!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(950.8334!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(1.999995!, 27.00002!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(950.8334!, 22.99999!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'BottomMargin
        '
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ntxtReportRepNo, Me.ctxtReportNo, Me.logoReportHeader, Me.ctxtReportTime, Me.dtxtReportTime, Me.dtxtReportDate, Me.ctxtReportDate, Me.ctxtReportPageno, Me.ntxtReportPageno, Me.ctxtReportCompanyName, Me.ctxtAddress123, Me.ctxtCityPinCode, Me.ctxtState, Me.ctxtReportHeader})
        Me.ReportHeader.HeightF = 133.3334!
        Me.ReportHeader.KeepTogether = True
        Me.ReportHeader.Name = "ReportHeader"
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(969.1667!, 3.0!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ctxtReportTime
        '
        Me.ctxtReportTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportTime.CanGrow = False
        Me.ctxtReportTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportTime.LocationFloat = New DevExpress.Utils.PointFloat(250.8334!, 5.0!)
        Me.ctxtReportTime.Name = "ctxtReportTime"
        Me.ctxtReportTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportTime.StylePriority.UseBorderColor = False
        Me.ctxtReportTime.StylePriority.UseFont = False
        Me.ctxtReportTime.Text = "Time           :"
        Me.ctxtReportTime.WordWrap = False
        '
        'dtxtReportTime
        '
        Me.dtxtReportTime.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtReportTime.Format = "{0:hh:mm:ss tt}"
        Me.dtxtReportTime.LocationFloat = New DevExpress.Utils.PointFloat(311.3334!, 5.0!)
        Me.dtxtReportTime.Name = "dtxtReportTime"
        Me.dtxtReportTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtReportTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtReportTime.SizeF = New System.Drawing.SizeF(76.66669!, 15.5!)
        Me.dtxtReportTime.StylePriority.UseFont = False
        '
        'dtxtReportDate
        '
        Me.dtxtReportDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtReportDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtReportDate.LocationFloat = New DevExpress.Utils.PointFloat(60.83333!, 5.0!)
        Me.dtxtReportDate.Name = "dtxtReportDate"
        Me.dtxtReportDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtReportDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtReportDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtReportDate.StylePriority.UseFont = False
        '
        'ctxtReportDate
        '
        Me.ctxtReportDate.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportDate.CanGrow = False
        Me.ctxtReportDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportDate.LocationFloat = New DevExpress.Utils.PointFloat(0.8333333!, 5.0!)
        Me.ctxtReportDate.Name = "ctxtReportDate"
        Me.ctxtReportDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportDate.StylePriority.UseBorderColor = False
        Me.ctxtReportDate.StylePriority.UseFont = False
        Me.ctxtReportDate.Text = "Date             :"
        Me.ctxtReportDate.WordWrap = False
        '
        'ctxtReportPageno
        '
        Me.ctxtReportPageno.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportPageno.CanGrow = False
        Me.ctxtReportPageno.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportPageno.LocationFloat = New DevExpress.Utils.PointFloat(563.3333!, 5.0!)
        Me.ctxtReportPageno.Name = "ctxtReportPageno"
        Me.ctxtReportPageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportPageno.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportPageno.StylePriority.UseBorderColor = False
        Me.ctxtReportPageno.StylePriority.UseFont = False
        Me.ctxtReportPageno.Text = "Page No    :"
        Me.ctxtReportPageno.WordWrap = False
        '
        'ntxtReportPageno
        '
        Me.ntxtReportPageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportPageno.LocationFloat = New DevExpress.Utils.PointFloat(623.8333!, 5.0!)
        Me.ntxtReportPageno.Name = "ntxtReportPageno"
        Me.ntxtReportPageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportPageno.SizeF = New System.Drawing.SizeF(34.16669!, 15.5!)
        Me.ntxtReportPageno.StylePriority.UseFont = False
        '
        'ctxtPageDate
        '
        Me.ctxtPageDate.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPageDate.CanGrow = False
        Me.ctxtPageDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPageDate.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        Me.ctxtPageDate.Name = "ctxtPageDate"
        Me.ctxtPageDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPageDate.StylePriority.UseBorderColor = False
        Me.ctxtPageDate.StylePriority.UseFont = False
        Me.ctxtPageDate.Text = "Date             :"
        Me.ctxtPageDate.WordWrap = False
        '
        'dtxtPageDate
        '
        Me.dtxtPageDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtPageDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtPageDate.LocationFloat = New DevExpress.Utils.PointFloat(60.83333!, 10.0!)
        Me.dtxtPageDate.Name = "dtxtPageDate"
        Me.dtxtPageDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtPageDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtPageDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtPageDate.StylePriority.UseFont = False
        '
        'ctxtPageTime
        '
        Me.ctxtPageTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPageTime.CanGrow = False
        Me.ctxtPageTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPageTime.LocationFloat = New DevExpress.Utils.PointFloat(250.8334!, 10.0!)
        Me.ctxtPageTime.Name = "ctxtPageTime"
        Me.ctxtPageTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPageTime.StylePriority.UseBorderColor = False
        Me.ctxtPageTime.StylePriority.UseFont = False
        Me.ctxtPageTime.Text = "Time           :"
        Me.ctxtPageTime.WordWrap = False
        '
        'dtxtPageTime
        '
        Me.dtxtPageTime.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtPageTime.Format = "{0:hh:mm:ss tt}"
        Me.dtxtPageTime.LocationFloat = New DevExpress.Utils.PointFloat(310.8334!, 10.0!)
        Me.dtxtPageTime.Name = "dtxtPageTime"
        Me.dtxtPageTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtPageTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtPageTime.SizeF = New System.Drawing.SizeF(76.66669!, 15.5!)
        Me.dtxtPageTime.StylePriority.UseFont = False
        '
        'ctxtPagePageno
        '
        Me.ctxtPagePageno.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtPagePageno.CanGrow = False
        Me.ctxtPagePageno.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(563.8333!, 10.0!)
        Me.ctxtPagePageno.Name = "ctxtPagePageno"
        Me.ctxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPagePageno.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtPagePageno.StylePriority.UseBorderColor = False
        Me.ctxtPagePageno.StylePriority.UseFont = False
        Me.ctxtPagePageno.Text = "Page No    :"
        Me.ctxtPagePageno.WordWrap = False
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ctxtPageHeader, Me.ctxtPageCompanyName, Me.logoPageHeader, Me.ntxtPagePageno, Me.ctxtPagePageno, Me.dtxtPageTime, Me.ctxtPageTime, Me.dtxtPageDate, Me.ctxtPageDate, Me.ntxtPageRepNo, Me.XrLabel5})
        Me.PageHeader.HeightF = 90.83334!
        Me.PageHeader.Name = "PageHeader"
        Me.PageHeader.PrintOn = DevExpress.XtraReports.UI.PrintOnPages.NotWithReportHeader
        '
        'ctxtPageHeader
        '
        Me.ctxtPageHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(2.000039!, 65.00002!)
        Me.ctxtPageHeader.Name = "ctxtPageHeader"
        Me.ctxtPageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageHeader.SizeF = New System.Drawing.SizeF(950.8334!, 18.0!)
        Me.ctxtPageHeader.StylePriority.UseFont = False
        Me.ctxtPageHeader.Text = "ctxtPageHeader"
        '
        'ctxtPageCompanyName
        '
        Me.ctxtPageCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPageCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtPageCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(2.000039!, 34.50001!)
        Me.ctxtPageCompanyName.Name = "ctxtPageCompanyName"
        Me.ctxtPageCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtPageCompanyName.SizeF = New System.Drawing.SizeF(950.8334!, 23.0!)
        Me.ctxtPageCompanyName.StylePriority.UseFont = False
        Me.ctxtPageCompanyName.StylePriority.UseForeColor = False
        Me.ctxtPageCompanyName.Text = "ctxtPageCompanyName"
        '
        'logoPageHeader
        '
        Me.logoPageHeader.Image = CType(resources.GetObject("logoPageHeader.Image"), System.Drawing.Image)
        Me.logoPageHeader.LocationFloat = New DevExpress.Utils.PointFloat(969.1667!, 10.0!)
        Me.logoPageHeader.Name = "logoPageHeader"
        Me.logoPageHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoPageHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ntxtPagePageno
        '
        Me.ntxtPagePageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPagePageno.LocationFloat = New DevExpress.Utils.PointFloat(623.8333!, 10.0!)
        Me.ntxtPagePageno.Name = "ntxtPagePageno"
        Me.ntxtPagePageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPagePageno.SizeF = New System.Drawing.SizeF(34.16669!, 15.5!)
        Me.ntxtPagePageno.StylePriority.UseFont = False
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(839.1667!, 5.0!)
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
        Me.ctxtReportNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(789.1667!, 5.0!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = " No.  :"
        '
        'XrLabel5
        '
        Me.XrLabel5.BorderColor = System.Drawing.Color.Transparent
        Me.XrLabel5.CanGrow = False
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(789.1667!, 10.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.XrLabel5.StylePriority.UseBorderColor = False
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.Text = " No.  :"
        '
        'ntxtPageRepNo
        '
        Me.ntxtPageRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPageRepNo.LocationFloat = New DevExpress.Utils.PointFloat(839.1667!, 10.0!)
        Me.ntxtPageRepNo.Name = "ntxtPageRepNo"
        Me.ntxtPageRepNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtPageRepNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ntxtPageRepNo.StylePriority.UseFont = False
        Me.ntxtPageRepNo.Text = "ntxtPageRepNo"
        '
        'RptComClmast
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.PageHeader})
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(13, 18, 10, 100)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Version = "18.2"
        CType(Me.gcConClmast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVWClmast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ctxtReportHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtCityPinCode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtAddress123 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents ctxtReportTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtReportTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents dtxtReportDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtReportDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportPageno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtReportPageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents logoReportHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ctxtPageDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtPageDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPageTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents dtxtPageTime As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ctxtPagePageno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents ctxtPageHeader As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtPageCompanyName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents logoPageHeader As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ntxtPagePageno As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents WinControlContainer1 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents gcConClmast As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVWClmast As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ntxtReportRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtReportNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ntxtPageRepNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
End Class
