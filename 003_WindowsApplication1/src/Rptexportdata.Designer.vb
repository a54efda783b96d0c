<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rptexportdata
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
    Me.WinControlContainer1 = New DevExpress.XtraReports.UI.WinControlContainer()
    Me.grConUtiCityDet = New DevExpress.XtraGrid.GridControl()
    Me.grVwCity = New DevExpress.XtraGrid.Views.Grid.GridView()
    Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
    Me.RptCompTele = New DevExpress.XtraReports.UI.XRLabel()
    Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompState = New DevExpress.XtraReports.UI.XRLabel()
    Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompEmail = New DevExpress.XtraReports.UI.XRLabel()
    Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompFax = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompanyAdd2 = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompanyadd1 = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompanyname = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompanyAdd3 = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptCompCity = New DevExpress.XtraReports.UI.XRLabel()
    Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
    Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
    Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
    Me.RptPageNo = New DevExpress.XtraReports.UI.XRLabel()
    Me.RptPageIndex = New DevExpress.XtraReports.UI.XRLabel()
    Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
    Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
    Me.TopMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
    Me.BottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
    CType(Me.grConUtiCityDet, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grVwCity, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Detail.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.WinControlContainer1})
    Me.Detail.HeightF = 194.0!
    Me.Detail.KeepTogether = True
    Me.Detail.LockedInUserDesigner = True
    Me.Detail.MultiColumn.ColumnCount = 2
    Me.Detail.MultiColumn.ColumnWidth = 15.0!
    Me.Detail.Name = "Detail"
    Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.Detail.StylePriority.UseBackColor = False
    Me.Detail.StylePriority.UseBorderColor = False
    Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'WinControlContainer1
    '
    Me.WinControlContainer1.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 0.0!)
    Me.WinControlContainer1.Name = "WinControlContainer1"
    Me.WinControlContainer1.SizeF = New System.Drawing.SizeF(400.0!, 193.0!)
    Me.WinControlContainer1.WinControl = Me.grConUtiCityDet
    '
    'grConUtiCityDet
    '
    Me.grConUtiCityDet.Location = New System.Drawing.Point(0, 0)
    Me.grConUtiCityDet.MainView = Me.grVwCity
    Me.grConUtiCityDet.Name = "grConUtiCityDet"
    Me.grConUtiCityDet.Size = New System.Drawing.Size(480, 232)
    Me.grConUtiCityDet.TabIndex = 0
    Me.grConUtiCityDet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCity})
    '
    'grVwCity
    '
    Me.grVwCity.GridControl = Me.grConUtiCityDet
    Me.grVwCity.Name = "grVwCity"
    Me.grVwCity.OptionsView.ColumnAutoWidth = False
    '
    'PageHeader
    '
    Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.RptCompTele, Me.XrLabel5, Me.RptCompState, Me.XrLabel7, Me.RptCompEmail, Me.XrLabel9, Me.RptCompFax, Me.RptCompanyAdd2, Me.RptCompanyadd1, Me.RptCompanyname, Me.RptCompanyAdd3, Me.RptCompCity, Me.XrLabel2, Me.XrLabel1})
    Me.PageHeader.HeightF = 124.0!
    Me.PageHeader.Name = "PageHeader"
    Me.PageHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.PageHeader.StylePriority.UseTextAlignment = False
    Me.PageHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
    '
    'RptCompTele
    '
    Me.RptCompTele.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompTele.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompTele.LocationFloat = New DevExpress.Utils.PointFloat(53.0!, 80.0!)
    Me.RptCompTele.Name = "RptCompTele"
    Me.RptCompTele.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompTele.SizeF = New System.Drawing.SizeF(140.0!, 13.0!)
    Me.RptCompTele.StylePriority.UseFont = False
    Me.RptCompTele.StylePriority.UseForeColor = False
    Me.RptCompTele.StylePriority.UseTextAlignment = False
    Me.RptCompTele.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'XrLabel5
    '
    Me.XrLabel5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XrLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 80.0!)
    Me.XrLabel5.Name = "XrLabel5"
    Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrLabel5.SizeF = New System.Drawing.SizeF(27.0!, 13.0!)
    Me.XrLabel5.StylePriority.UseFont = False
    Me.XrLabel5.StylePriority.UseForeColor = False
    Me.XrLabel5.Text = "Tel:"
    '
    'RptCompState
    '
    Me.RptCompState.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompState.LocationFloat = New DevExpress.Utils.PointFloat(267.0!, 67.0!)
    Me.RptCompState.Name = "RptCompState"
    Me.RptCompState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompState.SizeF = New System.Drawing.SizeF(193.0!, 13.0!)
    Me.RptCompState.StylePriority.UseFont = False
    Me.RptCompState.StylePriority.UseForeColor = False
    Me.RptCompState.StylePriority.UseTextAlignment = False
    Me.RptCompState.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'XrLabel7
    '
    Me.XrLabel7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XrLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(200.0!, 80.0!)
    Me.XrLabel7.Name = "XrLabel7"
    Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrLabel7.SizeF = New System.Drawing.SizeF(67.0!, 13.0!)
    Me.XrLabel7.StylePriority.UseFont = False
    Me.XrLabel7.StylePriority.UseForeColor = False
    Me.XrLabel7.Text = "Fax No:"
    '
    'RptCompEmail
    '
    Me.RptCompEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompEmail.LocationFloat = New DevExpress.Utils.PointFloat(60.0!, 93.0!)
    Me.RptCompEmail.Name = "RptCompEmail"
    Me.RptCompEmail.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompEmail.SizeF = New System.Drawing.SizeF(400.0!, 13.0!)
    Me.RptCompEmail.StylePriority.UseFont = False
    Me.RptCompEmail.StylePriority.UseForeColor = False
    Me.RptCompEmail.StylePriority.UseTextAlignment = False
    Me.RptCompEmail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'XrLabel9
    '
    Me.XrLabel9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XrLabel9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 93.0!)
    Me.XrLabel9.Name = "XrLabel9"
    Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrLabel9.SizeF = New System.Drawing.SizeF(47.0!, 13.0!)
    Me.XrLabel9.StylePriority.UseFont = False
    Me.XrLabel9.StylePriority.UseForeColor = False
    Me.XrLabel9.Text = "Email:"
    '
    'RptCompFax
    '
    Me.RptCompFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompFax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompFax.LocationFloat = New DevExpress.Utils.PointFloat(267.0!, 80.0!)
    Me.RptCompFax.Name = "RptCompFax"
    Me.RptCompFax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompFax.SizeF = New System.Drawing.SizeF(193.0!, 13.0!)
    Me.RptCompFax.StylePriority.UseFont = False
    Me.RptCompFax.StylePriority.UseForeColor = False
    Me.RptCompFax.StylePriority.UseTextAlignment = False
    Me.RptCompFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'RptCompanyAdd2
    '
    Me.RptCompanyAdd2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompanyAdd2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompanyAdd2.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 40.0!)
    Me.RptCompanyAdd2.Name = "RptCompanyAdd2"
    Me.RptCompanyAdd2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompanyAdd2.SizeF = New System.Drawing.SizeF(447.0!, 13.0!)
    Me.RptCompanyAdd2.StylePriority.UseFont = False
    Me.RptCompanyAdd2.StylePriority.UseForeColor = False
    Me.RptCompanyAdd2.StylePriority.UseTextAlignment = False
    Me.RptCompanyAdd2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'RptCompanyadd1
    '
    Me.RptCompanyadd1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompanyadd1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompanyadd1.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 27.0!)
    Me.RptCompanyadd1.Name = "RptCompanyadd1"
    Me.RptCompanyadd1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompanyadd1.SizeF = New System.Drawing.SizeF(447.0!, 13.0!)
    Me.RptCompanyadd1.StylePriority.UseFont = False
    Me.RptCompanyadd1.StylePriority.UseForeColor = False
    Me.RptCompanyadd1.StylePriority.UseTextAlignment = False
    Me.RptCompanyadd1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'RptCompanyname
    '
    Me.RptCompanyname.AutoWidth = True
    Me.RptCompanyname.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
    Me.RptCompanyname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompanyname.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 7.0!)
    Me.RptCompanyname.Name = "RptCompanyname"
    Me.RptCompanyname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompanyname.SizeF = New System.Drawing.SizeF(613.0!, 20.0!)
    Me.RptCompanyname.StylePriority.UseFont = False
    Me.RptCompanyname.StylePriority.UseForeColor = False
    Me.RptCompanyname.StylePriority.UseTextAlignment = False
    Me.RptCompanyname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'RptCompanyAdd3
    '
    Me.RptCompanyAdd3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompanyAdd3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompanyAdd3.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 53.0!)
    Me.RptCompanyAdd3.Name = "RptCompanyAdd3"
    Me.RptCompanyAdd3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompanyAdd3.SizeF = New System.Drawing.SizeF(447.0!, 13.0!)
    Me.RptCompanyAdd3.StylePriority.UseFont = False
    Me.RptCompanyAdd3.StylePriority.UseForeColor = False
    Me.RptCompanyAdd3.StylePriority.UseTextAlignment = False
    Me.RptCompanyAdd3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'RptCompCity
    '
    Me.RptCompCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.RptCompCity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.RptCompCity.LocationFloat = New DevExpress.Utils.PointFloat(53.0!, 67.0!)
    Me.RptCompCity.Name = "RptCompCity"
    Me.RptCompCity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptCompCity.SizeF = New System.Drawing.SizeF(147.0!, 13.0!)
    Me.RptCompCity.StylePriority.UseFont = False
    Me.RptCompCity.StylePriority.UseForeColor = False
    Me.RptCompCity.StylePriority.UseTextAlignment = False
    Me.RptCompCity.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'XrLabel2
    '
    Me.XrLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XrLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(200.0!, 67.0!)
    Me.XrLabel2.Name = "XrLabel2"
    Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrLabel2.SizeF = New System.Drawing.SizeF(67.0!, 13.0!)
    Me.XrLabel2.StylePriority.UseFont = False
    Me.XrLabel2.StylePriority.UseForeColor = False
    Me.XrLabel2.Text = "State:"
    '
    'XrLabel1
    '
    Me.XrLabel1.AutoWidth = True
    Me.XrLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XrLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(13.0!, 67.0!)
    Me.XrLabel1.Name = "XrLabel1"
    Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrLabel1.SizeF = New System.Drawing.SizeF(40.0!, 13.0!)
    Me.XrLabel1.StylePriority.UseFont = False
    Me.XrLabel1.StylePriority.UseForeColor = False
    Me.XrLabel1.Text = "City:"
    '
    'PageFooter
    '
    Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.RptPageNo, Me.RptPageIndex})
    Me.PageFooter.HeightF = 110.0!
    Me.PageFooter.Name = "PageFooter"
    Me.PageFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.PageFooter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'RptPageNo
    '
    Me.RptPageNo.LocationFloat = New DevExpress.Utils.PointFloat(253.0!, 7.0!)
    Me.RptPageNo.Name = "RptPageNo"
    Me.RptPageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptPageNo.SizeF = New System.Drawing.SizeF(80.0!, 20.0!)
    Me.RptPageNo.Text = "Page No. :"
    '
    'RptPageIndex
    '
    Me.RptPageIndex.CanGrow = False
    Me.RptPageIndex.LocationFloat = New DevExpress.Utils.PointFloat(340.0!, 7.0!)
    Me.RptPageIndex.Name = "RptPageIndex"
    Me.RptPageIndex.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.RptPageIndex.SizeF = New System.Drawing.SizeF(40.0!, 20.0!)
    Me.RptPageIndex.WordWrap = False
    '
    'XrControlStyle1
    '
    Me.XrControlStyle1.Name = "XrControlStyle1"
    Me.XrControlStyle1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    '
    'StyleController1
    '
    Me.StyleController1.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.StyleController1.Appearance.Options.UseFont = True
    Me.StyleController1.AppearanceDisabled.BackColor = System.Drawing.Color.White
    Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.StyleController1.AppearanceDisabled.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.StyleController1.AppearanceDisabled.Options.UseBackColor = True
    Me.StyleController1.AppearanceDisabled.Options.UseFont = True
    Me.StyleController1.AppearanceDisabled.Options.UseForeColor = True
    Me.StyleController1.AppearanceFocused.BackColor = System.Drawing.Color.White
    Me.StyleController1.AppearanceFocused.Options.UseBackColor = True
    Me.StyleController1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
    '
    'TopMarginBand1
    '
    Me.TopMarginBand1.HeightF = 42.0!
    Me.TopMarginBand1.Name = "TopMarginBand1"
    '
    'BottomMarginBand1
    '
    Me.BottomMarginBand1.Name = "BottomMarginBand1"
    '
    'Rptexportdata
    '
    Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.PageFooter, Me.TopMarginBand1, Me.BottomMarginBand1})
    Me.Margins = New System.Drawing.Printing.Margins(43, 129, 42, 100)
    Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1})
    Me.Version = "15.0"
    CType(Me.grConUtiCityDet, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grVwCity, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents WinControlContainer1 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents grConUtiCityDet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCity As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RptCompTele As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompState As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompEmail As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompFax As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompanyAdd2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompanyadd1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompanyname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompanyAdd3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptCompCity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptPageNo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents RptPageIndex As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TopMarginBand1 As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand
End Class
