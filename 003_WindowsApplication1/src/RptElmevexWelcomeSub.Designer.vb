<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptElmevexWelcomeSub
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the XtraReport designer
    'It can be modified using the XtraReport designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Detail = New DevExpress.XtraReports.UI.DetailBand()
        WinControlContainer4 = New DevExpress.XtraReports.UI.WinControlContainer()
        grConDPDetails = New DevExpress.XtraGrid.GridControl()
        grvwDPDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        tblDPDetails = New DevExpress.XtraReports.UI.XRTable()
        XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        tblrowStatusM = New DevExpress.XtraReports.UI.XRTableRow()
        tblcellStatusM = New DevExpress.XtraReports.UI.XRTableCell()
        XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        tblrowStatusB = New DevExpress.XtraReports.UI.XRTableRow()
        tblcellStatusB = New DevExpress.XtraReports.UI.XRTableCell()
        XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        tblrowStatusA = New DevExpress.XtraReports.UI.XRTableRow()
        tblcellStatusA = New DevExpress.XtraReports.UI.XRTableCell()
        WinControlContainer2 = New DevExpress.XtraReports.UI.WinControlContainer()
        grConStatusA = New DevExpress.XtraGrid.GridControl()
        grVwStatusA = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        WinControlContainer1 = New DevExpress.XtraReports.UI.WinControlContainer()
        grConStatusB = New DevExpress.XtraGrid.GridControl()
        grVwStatusB = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        WinControlContainer3 = New DevExpress.XtraReports.UI.WinControlContainer()
        grConStatusM = New DevExpress.XtraGrid.GridControl()
        grVwStatusM = New DevExpress.XtraGrid.Views.Grid.GridView()
        GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        lblCCLIENTNAME1 = New DevExpress.XtraReports.UI.XRLabel()
        lblBdealercode = New DevExpress.XtraReports.UI.XRLabel()
        lblDdealercode = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        xrlblfirmname = New DevExpress.XtraReports.UI.XRLabel()
        xrlblcomclno = New DevExpress.XtraReports.UI.XRLabel()
        xrlblfirmno = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel33 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel30 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel31 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompName1 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompContact1 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel28 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompSegment1 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompName2 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompSegment2 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompContact2 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompEmail1 = New DevExpress.XtraReports.UI.XRLabel()
        XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        lblCompEmail2 = New DevExpress.XtraReports.UI.XRLabel()
        XrPanel1 = New DevExpress.XtraReports.UI.XRPanel()
        GroupHeader6 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        CType(grConDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grvwDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(tblDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grConStatusA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grVwStatusA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grConStatusB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grVwStatusB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grConStatusM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(grVwStatusM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {WinControlContainer4, tblDPDetails, XrTable3, XrTable1, XrTable2, WinControlContainer2, WinControlContainer1, WinControlContainer3})
        Detail.HeightF = 217.1666F
        Detail.Name = "Detail"
        Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'WinControlContainer4
        '
        Me.WinControlContainer4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 192.8333!)
        Me.WinControlContainer4.Name = "WinControlContainer4"
        Me.WinControlContainer4.SizeF = New System.Drawing.SizeF(603.0!, 18.0!)
        Me.WinControlContainer4.WinControl = Me.grConDPDetails
        '
        'grConDPDetails
        '
        Me.grConDPDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConDPDetails.MainView = Me.grvwDPDetails
        Me.grConDPDetails.Name = "grConDPDetails"
        Me.grConDPDetails.Size = New System.Drawing.Size(724, 22)
        Me.grConDPDetails.TabIndex = 3
        Me.grConDPDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDPDetails})
        '
        'grvwDPDetails
        '
        Me.grvwDPDetails.Appearance.HeaderPanel.BackColor = System.Drawing.Color.Maroon
        Me.grvwDPDetails.Appearance.HeaderPanel.Font = CType(New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))}), System.Drawing.Font)
        Me.grvwDPDetails.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.grvwDPDetails.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grvwDPDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvwDPDetails.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grvwDPDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn14, Me.GridColumn15})
        Me.grvwDPDetails.GridControl = Me.grConDPDetails
        Me.grvwDPDetails.Name = "grvwDPDetails"
        Me.grvwDPDetails.OptionsPrint.AutoWidth = False
        Me.grvwDPDetails.OptionsView.ShowGroupPanel = False
        Me.grvwDPDetails.OptionsView.ShowIndicator = False
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Total"
        Me.GridColumn13.FieldName = "DPCount"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        Me.GridColumn13.Width = 200
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Client Count"
        Me.GridColumn14.FieldName = "CliCount"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 1
        Me.GridColumn14.Width = 200
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Client Details"
        Me.GridColumn15.FieldName = "ClientDeatails"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        Me.GridColumn15.Width = 324
        '
        'tblDPDetails
        '
        Me.tblDPDetails.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 157.1666!)
        Me.tblDPDetails.Name = "tblDPDetails"
        Me.tblDPDetails.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.tblDPDetails.SizeF = New System.Drawing.SizeF(603.0!, 35.66669!)
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell10})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.5851860894097223R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableCell10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseFont = False
        Me.XrTableCell10.StylePriority.UseForeColor = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        Me.XrTableCell10.Text = "DP Details"
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.XrTableCell10.Weight = 3.0R
        '
        'XrTable3
        '
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 104.3333!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tblrowStatusM})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(602.9998!, 33.33331!)
        Me.XrTable3.StylePriority.UseTextAlignment = False
        Me.XrTable3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tblrowStatusM
        '
        Me.tblrowStatusM.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellStatusM})
        Me.tblrowStatusM.Name = "tblrowStatusM"
        Me.tblrowStatusM.Weight = 1.0R
        '
        'tblcellStatusM
        '
        Me.tblcellStatusM.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellStatusM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tblcellStatusM.Multiline = True
        Me.tblcellStatusM.Name = "tblcellStatusM"
        Me.tblcellStatusM.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.tblcellStatusM.StylePriority.UseFont = False
        Me.tblcellStatusM.StylePriority.UseForeColor = False
        Me.tblcellStatusM.StylePriority.UsePadding = False
        Me.tblcellStatusM.StylePriority.UseTextAlignment = False
        Me.tblcellStatusM.Text = "MALAYSIAN CORPORATIONS"
        Me.tblcellStatusM.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tblcellStatusM.Weight = 3.0R
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 51.66664!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tblrowStatusB})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(602.9998!, 33.33331!)
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tblrowStatusB
        '
        Me.tblrowStatusB.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellStatusB})
        Me.tblrowStatusB.Name = "tblrowStatusB"
        Me.tblrowStatusB.Weight = 1.0R
        '
        'tblcellStatusB
        '
        Me.tblcellStatusB.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellStatusB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tblcellStatusB.Multiline = True
        Me.tblcellStatusB.Name = "tblcellStatusB"
        Me.tblcellStatusB.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.tblcellStatusB.StylePriority.UseFont = False
        Me.tblcellStatusB.StylePriority.UseForeColor = False
        Me.tblcellStatusB.StylePriority.UsePadding = False
        Me.tblcellStatusB.StylePriority.UseTextAlignment = False
        Me.tblcellStatusB.Text = "BUSINESS STATUS"
        Me.tblcellStatusB.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tblcellStatusB.Weight = 3.0R
        '
        'XrTable2
        '
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(1.271566E-05!, 0.0!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tblrowStatusA})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(602.9998!, 33.33331!)
        Me.XrTable2.StylePriority.UseTextAlignment = False
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tblrowStatusA
        '
        Me.tblrowStatusA.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tblcellStatusA})
        Me.tblrowStatusA.Name = "tblrowStatusA"
        Me.tblrowStatusA.Weight = 1.0R
        '
        'tblcellStatusA
        '
        Me.tblcellStatusA.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.tblcellStatusA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tblcellStatusA.Multiline = True
        Me.tblcellStatusA.Name = "tblcellStatusA"
        Me.tblcellStatusA.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.tblcellStatusA.StylePriority.UseFont = False
        Me.tblcellStatusA.StylePriority.UseForeColor = False
        Me.tblcellStatusA.StylePriority.UsePadding = False
        Me.tblcellStatusA.StylePriority.UseTextAlignment = False
        Me.tblcellStatusA.Text = "ASSOCIATE STATUS "
        Me.tblcellStatusA.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tblcellStatusA.Weight = 3.0R
        '
        'WinControlContainer2
        '
        Me.WinControlContainer2.LocationFloat = New DevExpress.Utils.PointFloat(1.271566E-05!, 33.33331!)
        Me.WinControlContainer2.Name = "WinControlContainer2"
        Me.WinControlContainer2.SizeF = New System.Drawing.SizeF(602.9998!, 18.33333!)
        Me.WinControlContainer2.WinControl = Me.grConStatusA
        '
        'grConStatusA
        '
        Me.grConStatusA.Location = New System.Drawing.Point(0, 0)
        Me.grConStatusA.MainView = Me.grVwStatusA
        Me.grConStatusA.MaximumSize = New System.Drawing.Size(724, 59)
        Me.grConStatusA.Name = "grConStatusA"
        Me.grConStatusA.Size = New System.Drawing.Size(724, 22)
        Me.grConStatusA.TabIndex = 1
        Me.grConStatusA.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwStatusA})
        '
        'grVwStatusA
        '
        Me.grVwStatusA.Appearance.HeaderPanel.BackColor = System.Drawing.Color.Maroon
        Me.grVwStatusA.Appearance.HeaderPanel.Font = CType(New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))}), System.Drawing.Font)
        Me.grVwStatusA.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.grVwStatusA.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grVwStatusA.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwStatusA.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grVwStatusA.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grVwStatusA.GridControl = Me.grConStatusA
        Me.grVwStatusA.Name = "grVwStatusA"
        Me.grVwStatusA.OptionsPrint.AutoWidth = False
        Me.grVwStatusA.OptionsView.ShowGroupPanel = False
        Me.grVwStatusA.OptionsView.ShowIndicator = False
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "CORPORATION NAME"
        Me.GridColumn1.FieldName = "CLICNAME"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 250
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "STATUS"
        Me.GridColumn2.FieldName = "ESTD"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 200
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "FISCAL"
        Me.GridColumn3.FieldName = "EXT2"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 124
        '
        'WinControlContainer1
        '
        Me.WinControlContainer1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 84.99995!)
        Me.WinControlContainer1.Name = "WinControlContainer1"
        Me.WinControlContainer1.SizeF = New System.Drawing.SizeF(602.9998!, 19.33334!)
        Me.WinControlContainer1.WinControl = Me.grConStatusB
        '
        'grConStatusB
        '
        Me.grConStatusB.Location = New System.Drawing.Point(0, 0)
        Me.grConStatusB.MainView = Me.grVwStatusB
        Me.grConStatusB.Name = "grConStatusB"
        Me.grConStatusB.Size = New System.Drawing.Size(724, 23)
        Me.grConStatusB.TabIndex = 0
        Me.grConStatusB.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwStatusB})
        '
        'grVwStatusB
        '
        Me.grVwStatusB.Appearance.HeaderPanel.BackColor = System.Drawing.Color.Maroon
        Me.grVwStatusB.Appearance.HeaderPanel.Font = CType(New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))}), System.Drawing.Font)
        Me.grVwStatusB.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.grVwStatusB.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grVwStatusB.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwStatusB.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grVwStatusB.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8})
        Me.grVwStatusB.GridControl = Me.grConStatusB
        Me.grVwStatusB.Name = "grVwStatusB"
        Me.grVwStatusB.OptionsPrint.AutoWidth = False
        Me.grVwStatusB.OptionsView.ShowGroupPanel = False
        Me.grVwStatusB.OptionsView.ShowIndicator = False
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "FIRM NO."
        Me.GridColumn4.FieldName = "FIRMNO"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        Me.GridColumn4.Width = 127
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "CORPORATION NAME"
        Me.GridColumn5.FieldName = "CLICNAME"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        Me.GridColumn5.Width = 305
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "STATUS"
        Me.GridColumn6.FieldName = "ESTD"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        Me.GridColumn6.Width = 122
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "CO. SECRETARY NAME"
        Me.GridColumn7.FieldName = "COMSEC"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 3
        Me.GridColumn7.Width = 100
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "FISCAL"
        Me.GridColumn8.FieldName = "EXT2"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 4
        Me.GridColumn8.Width = 50
        '
        'WinControlContainer3
        '
        Me.WinControlContainer3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 137.6666!)
        Me.WinControlContainer3.Name = "WinControlContainer3"
        Me.WinControlContainer3.SizeF = New System.Drawing.SizeF(603.0!, 19.49997!)
        Me.WinControlContainer3.WinControl = Me.grConStatusM
        '
        'grConStatusM
        '
        Me.grConStatusM.Location = New System.Drawing.Point(0, 0)
        Me.grConStatusM.MainView = Me.grVwStatusM
        Me.grConStatusM.Name = "grConStatusM"
        Me.grConStatusM.Size = New System.Drawing.Size(724, 23)
        Me.grConStatusM.TabIndex = 2
        Me.grConStatusM.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwStatusM})
        '
        'grVwStatusM
        '
        Me.grVwStatusM.Appearance.HeaderPanel.BackColor = System.Drawing.Color.Maroon
        Me.grVwStatusM.Appearance.HeaderPanel.Font = CType(New DevExpress.Drawing.DXFont("Tahoma", 7.8!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))}), System.Drawing.Font)
        Me.grVwStatusM.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.White
        Me.grVwStatusM.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.grVwStatusM.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwStatusM.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.grVwStatusM.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12})
        Me.grVwStatusM.GridControl = Me.grConStatusM
        Me.grVwStatusM.Name = "grVwStatusM"
        Me.grVwStatusM.OptionsPrint.AutoWidth = False
        Me.grVwStatusM.OptionsView.ShowGroupPanel = False
        Me.grVwStatusM.OptionsView.ShowIndicator = False
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "FIRM NO."
        Me.GridColumn9.FieldName = "FIRMNO"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 0
        Me.GridColumn9.Width = 127
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "CORPORATION NAME"
        Me.GridColumn10.FieldName = "CLICNAME"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 1
        Me.GridColumn10.Width = 305
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "STATUS"
        Me.GridColumn11.FieldName = "ESTD"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        Me.GridColumn11.Width = 122
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "CO. SECRETARY NAME"
        Me.GridColumn12.FieldName = "COMSEC"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        Me.GridColumn12.Width = 150
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 20.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 19.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCCLIENTNAME1, Me.lblBdealercode, Me.lblDdealercode, Me.XrLabel5, Me.XrLabel4, Me.XrLabel3, Me.XrLabel2, Me.XrLabel1, Me.xrlblfirmname, Me.xrlblcomclno, Me.xrlblfirmno})
        Me.GroupHeader1.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.75!)
        Me.GroupHeader1.HeightF = 115.8333!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.StylePriority.UseFont = False
        '
        'lblCCLIENTNAME1
        '
        Me.lblCCLIENTNAME1.BackColor = System.Drawing.Color.Transparent
        Me.lblCCLIENTNAME1.Font = New DevExpress.Drawing.DXFont("Tahoma", 11.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblCCLIENTNAME1.ForeColor = System.Drawing.Color.Black
        Me.lblCCLIENTNAME1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        Me.lblCCLIENTNAME1.Name = "lblCCLIENTNAME1"
        Me.lblCCLIENTNAME1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblCCLIENTNAME1.SizeF = New System.Drawing.SizeF(118.3333!, 19.66667!)
        Me.lblCCLIENTNAME1.StylePriority.UseBackColor = False
        Me.lblCCLIENTNAME1.StylePriority.UseFont = False
        Me.lblCCLIENTNAME1.StylePriority.UseForeColor = False
        Me.lblCCLIENTNAME1.StylePriority.UseTextAlignment = False
        Me.lblCCLIENTNAME1.Text = "lblCCLIENTNAME1"
        Me.lblCCLIENTNAME1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblBdealercode
        '
        Me.lblBdealercode.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblBdealercode.ForeColor = System.Drawing.Color.Black
        Me.lblBdealercode.LocationFloat = New DevExpress.Utils.PointFloat(128.3889!, 83.16671!)
        Me.lblBdealercode.Name = "lblBdealercode"
        Me.lblBdealercode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblBdealercode.SizeF = New System.Drawing.SizeF(118.3333!, 19.66667!)
        Me.lblBdealercode.StylePriority.UseFont = False
        Me.lblBdealercode.StylePriority.UseForeColor = False
        Me.lblBdealercode.Text = "lblBdealercode"
        '
        'lblDdealercode
        '
        Me.lblDdealercode.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblDdealercode.ForeColor = System.Drawing.Color.Black
        Me.lblDdealercode.LocationFloat = New DevExpress.Utils.PointFloat(128.3889!, 63.50001!)
        Me.lblDdealercode.Name = "lblDdealercode"
        Me.lblDdealercode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblDdealercode.SizeF = New System.Drawing.SizeF(118.3333!, 19.66667!)
        Me.lblDdealercode.StylePriority.UseFont = False
        Me.lblDdealercode.StylePriority.UseForeColor = False
        Me.lblDdealercode.Text = "lblDdealercode"
        '
        'XrLabel5
        '
        Me.XrLabel5.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel5.ForeColor = System.Drawing.Color.Black
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(118.3889!, 83.16671!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(9.999992!, 19.66667!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = ":"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel4.ForeColor = System.Drawing.Color.Black
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(118.3889!, 63.50001!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(9.999992!, 19.66667!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = ":"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel3
        '
        Me.XrLabel3.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel3.BorderColor = System.Drawing.Color.Black
        Me.XrLabel3.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel3.ForeColor = System.Drawing.Color.Black
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 83.16671!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(118.3333!, 19.66667!)
        Me.XrLabel3.StylePriority.UseBackColor = False
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.Text = "B. Dealercode"
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel2.BorderColor = System.Drawing.Color.Black
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel2.ForeColor = System.Drawing.Color.Black
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 63.50001!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(118.3333!, 19.66667!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.Text = "D. Dealercode"
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Tahoma", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel1.ForeColor = System.Drawing.Color.Black
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 43.83342!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(118.3333!, 19.66666!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "Client Category"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlblfirmname
        '
        Me.xrlblfirmname.LocationFloat = New DevExpress.Utils.PointFloat(146.1111!, 10.0!)
        Me.xrlblfirmname.Name = "xrlblfirmname"
        Me.xrlblfirmname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblfirmname.SizeF = New System.Drawing.SizeF(276.1668!, 28.125!)
        Me.xrlblfirmname.Visible = False
        '
        'xrlblcomclno
        '
        Me.xrlblcomclno.LocationFloat = New DevExpress.Utils.PointFloat(436.5001!, 10.0!)
        Me.xrlblcomclno.Name = "xrlblcomclno"
        Me.xrlblcomclno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcomclno.SizeF = New System.Drawing.SizeF(129.4306!, 28.125!)
        Me.xrlblcomclno.Visible = False
        '
        'xrlblfirmno
        '
        Me.xrlblfirmno.LocationFloat = New DevExpress.Utils.PointFloat(587.4184!, 10.0!)
        Me.xrlblfirmno.Name = "xrlblfirmno"
        Me.xrlblfirmno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblfirmno.SizeF = New System.Drawing.SizeF(129.4306!, 28.125!)
        Me.xrlblfirmno.Visible = False
        '
        'XrLabel33
        '
        Me.XrLabel33.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel33.Font = New DevExpress.Drawing.DXFont("Tahoma", 10.2!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel33.ForeColor = System.Drawing.Color.Black
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 24.79167!)
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(246.7222!, 19.66667!)
        Me.XrLabel33.StylePriority.UseBackColor = False
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.StylePriority.UseForeColor = False
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        Me.XrLabel33.Text = "ASSOCIATE STATUS (Details)"
        Me.XrLabel33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel30
        '
        Me.XrLabel30.BackColor = System.Drawing.Color.Maroon
        Me.XrLabel30.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel30.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel30.ForeColor = System.Drawing.Color.White
        Me.XrLabel30.LocationFloat = New DevExpress.Utils.PointFloat(146.1111!, 0.0!)
        Me.XrLabel30.Name = "XrLabel30"
        Me.XrLabel30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel30.SizeF = New System.Drawing.SizeF(207.0002!, 21.49993!)
        Me.XrLabel30.StylePriority.UseBackColor = False
        Me.XrLabel30.StylePriority.UseBorders = False
        Me.XrLabel30.StylePriority.UseFont = False
        Me.XrLabel30.StylePriority.UseForeColor = False
        Me.XrLabel30.StylePriority.UseTextAlignment = False
        Me.XrLabel30.Text = "COMPANY SECRETARY NEW"
        Me.XrLabel30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel31
        '
        Me.XrLabel31.BackColor = System.Drawing.Color.Maroon
        Me.XrLabel31.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel31.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel31.ForeColor = System.Drawing.Color.White
        Me.XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel31.SizeF = New System.Drawing.SizeF(146.1111!, 21.49992!)
        Me.XrLabel31.StylePriority.UseBackColor = False
        Me.XrLabel31.StylePriority.UseBorders = False
        Me.XrLabel31.StylePriority.UseFont = False
        Me.XrLabel31.StylePriority.UseForeColor = False
        Me.XrLabel31.StylePriority.UseTextAlignment = False
        Me.XrLabel31.Text = "NAME"
        Me.XrLabel31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompName1
        '
        Me.lblCompName1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompName1.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompName1.LocationFloat = New DevExpress.Utils.PointFloat(1.275539E-05!, 21.49994!)
        Me.lblCompName1.Name = "lblCompName1"
        Me.lblCompName1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompName1.SizeF = New System.Drawing.SizeF(146.1111!, 19.66666!)
        Me.lblCompName1.StylePriority.UseBorders = False
        Me.lblCompName1.StylePriority.UseFont = False
        Me.lblCompName1.StylePriority.UsePadding = False
        Me.lblCompName1.StylePriority.UseTextAlignment = False
        Me.lblCompName1.Text = "NAME"
        Me.lblCompName1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompContact1
        '
        Me.lblCompContact1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompContact1.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompContact1.LocationFloat = New DevExpress.Utils.PointFloat(352.8334!, 21.49991!)
        Me.lblCompContact1.Name = "lblCompContact1"
        Me.lblCompContact1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompContact1.SizeF = New System.Drawing.SizeF(120.0!, 19.66668!)
        Me.lblCompContact1.StylePriority.UseBorders = False
        Me.lblCompContact1.StylePriority.UseFont = False
        Me.lblCompContact1.StylePriority.UsePadding = False
        Me.lblCompContact1.StylePriority.UseTextAlignment = False
        Me.lblCompContact1.Text = "CONTACT NO."
        Me.lblCompContact1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel28
        '
        Me.XrLabel28.BackColor = System.Drawing.Color.Maroon
        Me.XrLabel28.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel28.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel28.ForeColor = System.Drawing.Color.White
        Me.XrLabel28.LocationFloat = New DevExpress.Utils.PointFloat(352.8334!, 0.0!)
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.SizeF = New System.Drawing.SizeF(120.0!, 21.49991!)
        Me.XrLabel28.StylePriority.UseBackColor = False
        Me.XrLabel28.StylePriority.UseBorders = False
        Me.XrLabel28.StylePriority.UseFont = False
        Me.XrLabel28.StylePriority.UseForeColor = False
        Me.XrLabel28.StylePriority.UseTextAlignment = False
        Me.XrLabel28.Text = "CONTACT"
        Me.XrLabel28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompSegment1
        '
        Me.lblCompSegment1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompSegment1.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompSegment1.LocationFloat = New DevExpress.Utils.PointFloat(472.8333!, 21.49991!)
        Me.lblCompSegment1.Name = "lblCompSegment1"
        Me.lblCompSegment1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompSegment1.SizeF = New System.Drawing.SizeF(133.111!, 19.66668!)
        Me.lblCompSegment1.StylePriority.UseBorders = False
        Me.lblCompSegment1.StylePriority.UseFont = False
        Me.lblCompSegment1.StylePriority.UsePadding = False
        Me.lblCompSegment1.StylePriority.UseTextAlignment = False
        Me.lblCompSegment1.Text = "SEGMENT"
        Me.lblCompSegment1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompName2
        '
        Me.lblCompName2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompName2.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompName2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 41.16661!)
        Me.lblCompName2.Name = "lblCompName2"
        Me.lblCompName2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompName2.SizeF = New System.Drawing.SizeF(146.1111!, 19.66666!)
        Me.lblCompName2.StylePriority.UseBorders = False
        Me.lblCompName2.StylePriority.UseFont = False
        Me.lblCompName2.StylePriority.UsePadding = False
        Me.lblCompName2.StylePriority.UseTextAlignment = False
        Me.lblCompName2.Text = "NAME"
        Me.lblCompName2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompSegment2
        '
        Me.lblCompSegment2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompSegment2.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompSegment2.LocationFloat = New DevExpress.Utils.PointFloat(472.8333!, 41.16663!)
        Me.lblCompSegment2.Name = "lblCompSegment2"
        Me.lblCompSegment2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompSegment2.SizeF = New System.Drawing.SizeF(133.111!, 19.66666!)
        Me.lblCompSegment2.StylePriority.UseBorders = False
        Me.lblCompSegment2.StylePriority.UseFont = False
        Me.lblCompSegment2.StylePriority.UsePadding = False
        Me.lblCompSegment2.StylePriority.UseTextAlignment = False
        Me.lblCompSegment2.Text = "SEGMENT"
        Me.lblCompSegment2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompContact2
        '
        Me.lblCompContact2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompContact2.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompContact2.LocationFloat = New DevExpress.Utils.PointFloat(353.1113!, 41.16661!)
        Me.lblCompContact2.Name = "lblCompContact2"
        Me.lblCompContact2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompContact2.SizeF = New System.Drawing.SizeF(119.7222!, 19.66668!)
        Me.lblCompContact2.StylePriority.UseBorders = False
        Me.lblCompContact2.StylePriority.UseFont = False
        Me.lblCompContact2.StylePriority.UsePadding = False
        Me.lblCompContact2.StylePriority.UseTextAlignment = False
        Me.lblCompContact2.Text = "CONTACT NO."
        Me.lblCompContact2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompEmail1
        '
        Me.lblCompEmail1.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompEmail1.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompEmail1.LocationFloat = New DevExpress.Utils.PointFloat(146.1111!, 21.49992!)
        Me.lblCompEmail1.Name = "lblCompEmail1"
        Me.lblCompEmail1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompEmail1.SizeF = New System.Drawing.SizeF(207.0001!, 19.66671!)
        Me.lblCompEmail1.StylePriority.UseBorders = False
        Me.lblCompEmail1.StylePriority.UseFont = False
        Me.lblCompEmail1.StylePriority.UsePadding = False
        Me.lblCompEmail1.StylePriority.UseTextAlignment = False
        Me.lblCompEmail1.Text = "EMAIL"
        Me.lblCompEmail1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel26
        '
        Me.XrLabel26.BackColor = System.Drawing.Color.Maroon
        Me.XrLabel26.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrLabel26.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel26.ForeColor = System.Drawing.Color.White
        Me.XrLabel26.LocationFloat = New DevExpress.Utils.PointFloat(472.8334!, 0.0!)
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel26.SizeF = New System.Drawing.SizeF(133.111!, 21.49991!)
        Me.XrLabel26.StylePriority.UseBackColor = False
        Me.XrLabel26.StylePriority.UseBorders = False
        Me.XrLabel26.StylePriority.UseFont = False
        Me.XrLabel26.StylePriority.UseForeColor = False
        Me.XrLabel26.StylePriority.UseTextAlignment = False
        Me.XrLabel26.Text = "SEGMENT "
        Me.XrLabel26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblCompEmail2
        '
        Me.lblCompEmail2.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lblCompEmail2.Font = New DevExpress.Drawing.DXFont("Tahoma", 8.0!)
        Me.lblCompEmail2.LocationFloat = New DevExpress.Utils.PointFloat(146.1111!, 41.16661!)
        Me.lblCompEmail2.Name = "lblCompEmail2"
        Me.lblCompEmail2.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 2, 0, 0, 100.0!)
        Me.lblCompEmail2.SizeF = New System.Drawing.SizeF(207.0001!, 19.66668!)
        Me.lblCompEmail2.StylePriority.UseBorders = False
        Me.lblCompEmail2.StylePriority.UseFont = False
        Me.lblCompEmail2.StylePriority.UsePadding = False
        Me.lblCompEmail2.StylePriority.UseTextAlignment = False
        Me.lblCompEmail2.Text = "EMAIL"
        Me.lblCompEmail2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrPanel1
        '
        Me.XrPanel1.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        Me.XrPanel1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrPanel1.BorderWidth = 1.0!
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCompEmail2, Me.XrLabel26, Me.lblCompEmail1, Me.lblCompContact2, Me.lblCompSegment2, Me.lblCompName2, Me.lblCompSegment1, Me.XrLabel28, Me.lblCompContact1, Me.lblCompName1, Me.XrLabel31, Me.XrLabel30})
        Me.XrPanel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 49.79167!)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.SizeF = New System.Drawing.SizeF(602.9999!, 61.16671!)
        Me.XrPanel1.StylePriority.UseBorderDashStyle = False
        Me.XrPanel1.StylePriority.UseBorders = False
        Me.XrPanel1.StylePriority.UseBorderWidth = False
        '
        'GroupHeader6
        '
        Me.GroupHeader6.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1, Me.XrLabel33})
        Me.GroupHeader6.HeightF = 117.0833!
        Me.GroupHeader6.Level = 1
        Me.GroupHeader6.Name = "GroupHeader6"
        '
        'RptElmevexWelcomeSub
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.GroupHeader6})
        Me.Margins = New DevExpress.Drawing.DXMargins(12.0!, 25.0!, 20.0!, 19.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Version = "19.2"
        CType(Me.grConDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConStatusA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwStatusA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConStatusB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwStatusB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConStatusM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwStatusM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblBdealercode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDdealercode As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCCLIENTNAME1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlblfirmname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlblfirmno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlblcomclno As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents WinControlContainer1 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents grConStatusB As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwStatusB As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents WinControlContainer2 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents grConStatusA As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwStatusA As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents WinControlContainer3 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents grConStatusM As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwStatusM As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents XrLabel33 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel31 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompName1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompContact1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel28 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompSegment1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompName2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompSegment2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompContact2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompEmail1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCompEmail2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents GroupHeader6 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tblrowStatusM As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tblcellStatusM As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tblrowStatusB As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tblcellStatusB As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tblrowStatusA As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tblcellStatusA As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tblDPDetails As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents WinControlContainer4 As DevExpress.XtraReports.UI.WinControlContainer
    Friend WithEvents grConDPDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwDPDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
End Class
