Partial Class RptStockModifyLet
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the report designer
    'It can be modified using the report designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RptStockModifyLet))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.WinControlContainer1 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus1 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colBankName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBankAcno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colbankactype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMICRCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIFSCCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDefaultFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colPaymentMode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.WinControlContainer2 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus2 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer3 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus3 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer4 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus4 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer5 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus5 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer6 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus6 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer7 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus7 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer8 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus8 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.WinControlContainer9 = New DevExpress.XtraReports.UI.WinControlContainer()
        Me.grconstatus9 = New DevExpress.XtraGrid.GridControl()
        Me.grvwstatus9 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.xrlblCompanyHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.logoReportHeader = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTable20 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRowAdd1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrlblcompanyadd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRowAdd2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrlblcompanyadd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRowAdd3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrlblcompanyadd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable6 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow24 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow25 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow26 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow27 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow28 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow29 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow30 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow31 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow32 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow33 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow34 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow35 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow36 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow40 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow41 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow42 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable19 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow37 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow38 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow39 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellAdd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellAdd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellAdd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellState = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCountry = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCorAdd1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCorAdd2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCorAdd3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCorCity = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCorPin = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCorState = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellCorCountry = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow19 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellFax = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow20 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellPAN = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow23 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellSTDISD = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlblfirmno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable5 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow22 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellDOB = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable16 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellResno = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellMobile = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow18 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellOffice = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable18 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow54 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell54 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable8 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow45 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable17 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow53 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label53 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow21 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellEmail = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable15 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow51 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable14 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow50 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable13 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow49 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable3 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable12 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow48 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable7 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow43 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable11 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow47 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable10 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow44 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable9 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow46 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.label22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lblTerminalCode = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblcomclno = New DevExpress.XtraReports.UI.XRLabel()
        Me.rchtxtmatter = New DevExpress.XtraReports.UI.XRRichText()
        Me.xrlblrequestno = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlblstatus = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblpcrno = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblrejecttype = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblrejectreason = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblrejecttypecap = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblreasoncap = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.rchtxtFooter = New DevExpress.XtraReports.UI.XRRichText()
        CType(Me.grconstatus1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconstatus9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwstatus9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rchtxtmatter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rchtxtFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.WinControlContainer1, Me.WinControlContainer2, Me.WinControlContainer3, Me.WinControlContainer4, Me.WinControlContainer5, Me.WinControlContainer6, Me.WinControlContainer7, Me.WinControlContainer8, Me.WinControlContainer9})
        Me.Detail.HeightF = 227.2917!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'WinControlContainer1
        '
        Me.WinControlContainer1.LocationFloat = New DevExpress.Utils.PointFloat(47.08347!, 0.0!)
        Me.WinControlContainer1.Name = "WinControlContainer1"
        Me.WinControlContainer1.SizeF = New System.Drawing.SizeF(679.1247!, 27.79166!)
        Me.WinControlContainer1.WinControl = Me.grconstatus1
        '
        'grconstatus1
        '
        Me.grconstatus1.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus1.MainView = Me.grvwstatus1
        Me.grconstatus1.Name = "grconstatus1"
        Me.grconstatus1.Size = New System.Drawing.Size(652, 27)
        Me.grconstatus1.TabIndex = 1
        Me.grconstatus1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus1})
        '
        'grvwstatus1
        '
        Me.grvwstatus1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colBankName, Me.colBankAcno, Me.colbankactype, Me.colMICRCode, Me.colIFSCCode, Me.colDefaultFlag, Me.colPaymentMode})
        Me.grvwstatus1.GridControl = Me.grconstatus1
        Me.grvwstatus1.Name = "grvwstatus1"
        '
        'colBankName
        '
        Me.colBankName.Caption = "Bank Name"
        Me.colBankName.FieldName = "BankName"
        Me.colBankName.Name = "colBankName"
        Me.colBankName.Visible = True
        Me.colBankName.VisibleIndex = 0
        '
        'colBankAcno
        '
        Me.colBankAcno.Caption = "ACNO"
        Me.colBankAcno.FieldName = "ACNO"
        Me.colBankAcno.Name = "colBankAcno"
        Me.colBankAcno.Visible = True
        Me.colBankAcno.VisibleIndex = 1
        '
        'colbankactype
        '
        Me.colbankactype.Caption = "Account Type"
        Me.colbankactype.FieldName = "accounttype"
        Me.colbankactype.Name = "colbankactype"
        Me.colbankactype.Visible = True
        Me.colbankactype.VisibleIndex = 2
        '
        'colMICRCode
        '
        Me.colMICRCode.Caption = "MICR"
        Me.colMICRCode.FieldName = "MICR"
        Me.colMICRCode.Name = "colMICRCode"
        Me.colMICRCode.Visible = True
        Me.colMICRCode.VisibleIndex = 3
        '
        'colIFSCCode
        '
        Me.colIFSCCode.Caption = "IFSC"
        Me.colIFSCCode.FieldName = "IFSC"
        Me.colIFSCCode.Name = "colIFSCCode"
        Me.colIFSCCode.Visible = True
        Me.colIFSCCode.VisibleIndex = 4
        '
        'colDefaultFlag
        '
        Me.colDefaultFlag.Caption = "Default"
        Me.colDefaultFlag.FieldName = "DefaultFlag"
        Me.colDefaultFlag.Name = "colDefaultFlag"
        Me.colDefaultFlag.Visible = True
        Me.colDefaultFlag.VisibleIndex = 5
        '
        'colPaymentMode
        '
        Me.colPaymentMode.Caption = "PaymentMode"
        Me.colPaymentMode.FieldName = "PaymentModeName"
        Me.colPaymentMode.Name = "colPaymentMode"
        Me.colPaymentMode.Visible = True
        Me.colPaymentMode.VisibleIndex = 6
        '
        'WinControlContainer2
        '
        Me.WinControlContainer2.LocationFloat = New DevExpress.Utils.PointFloat(47.08382!, 27.79166!)
        Me.WinControlContainer2.Name = "WinControlContainer2"
        Me.WinControlContainer2.SizeF = New System.Drawing.SizeF(679.1243!, 22.58333!)
        Me.WinControlContainer2.WinControl = Me.grconstatus2
        '
        'grconstatus2
        '
        Me.grconstatus2.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus2.MainView = Me.grvwstatus2
        Me.grconstatus2.Name = "grconstatus2"
        Me.grconstatus2.Size = New System.Drawing.Size(652, 22)
        Me.grconstatus2.TabIndex = 1
        Me.grconstatus2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus2})
        '
        'grvwstatus2
        '
        Me.grvwstatus2.GridControl = Me.grconstatus2
        Me.grvwstatus2.Name = "grvwstatus2"
        '
        'WinControlContainer3
        '
        Me.WinControlContainer3.LocationFloat = New DevExpress.Utils.PointFloat(47.08347!, 50.37498!)
        Me.WinControlContainer3.Name = "WinControlContainer3"
        Me.WinControlContainer3.SizeF = New System.Drawing.SizeF(679.1247!, 20.49999!)
        Me.WinControlContainer3.WinControl = Me.grconstatus3
        '
        'grconstatus3
        '
        Me.grconstatus3.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus3.MainView = Me.grvwstatus3
        Me.grconstatus3.Name = "grconstatus3"
        Me.grconstatus3.Size = New System.Drawing.Size(652, 20)
        Me.grconstatus3.TabIndex = 1
        Me.grconstatus3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus3})
        '
        'grvwstatus3
        '
        Me.grvwstatus3.GridControl = Me.grconstatus3
        Me.grvwstatus3.Name = "grvwstatus3"
        '
        'WinControlContainer4
        '
        Me.WinControlContainer4.LocationFloat = New DevExpress.Utils.PointFloat(47.08347!, 70.87498!)
        Me.WinControlContainer4.Name = "WinControlContainer4"
        Me.WinControlContainer4.SizeF = New System.Drawing.SizeF(679.1247!, 20.49999!)
        Me.WinControlContainer4.WinControl = Me.grconstatus4
        '
        'grconstatus4
        '
        Me.grconstatus4.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus4.MainView = Me.grvwstatus4
        Me.grconstatus4.Name = "grconstatus4"
        Me.grconstatus4.Size = New System.Drawing.Size(652, 20)
        Me.grconstatus4.TabIndex = 1
        Me.grconstatus4.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus4})
        '
        'grvwstatus4
        '
        Me.grvwstatus4.GridControl = Me.grconstatus4
        Me.grvwstatus4.Name = "grvwstatus4"
        '
        'WinControlContainer5
        '
        Me.WinControlContainer5.LocationFloat = New DevExpress.Utils.PointFloat(47.08347!, 91.37497!)
        Me.WinControlContainer5.Name = "WinControlContainer5"
        Me.WinControlContainer5.SizeF = New System.Drawing.SizeF(679.1247!, 20.49999!)
        Me.WinControlContainer5.WinControl = Me.grconstatus5
        '
        'grconstatus5
        '
        Me.grconstatus5.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus5.MainView = Me.grvwstatus5
        Me.grconstatus5.Name = "grconstatus5"
        Me.grconstatus5.Size = New System.Drawing.Size(652, 20)
        Me.grconstatus5.TabIndex = 1
        Me.grconstatus5.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus5})
        '
        'grvwstatus5
        '
        Me.grvwstatus5.GridControl = Me.grconstatus5
        Me.grvwstatus5.Name = "grvwstatus5"
        '
        'WinControlContainer6
        '
        Me.WinControlContainer6.LocationFloat = New DevExpress.Utils.PointFloat(47.08347!, 111.875!)
        Me.WinControlContainer6.Name = "WinControlContainer6"
        Me.WinControlContainer6.SizeF = New System.Drawing.SizeF(679.1247!, 20.49999!)
        Me.WinControlContainer6.WinControl = Me.grconstatus6
        '
        'grconstatus6
        '
        Me.grconstatus6.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus6.MainView = Me.grvwstatus6
        Me.grconstatus6.Name = "grconstatus6"
        Me.grconstatus6.Size = New System.Drawing.Size(652, 20)
        Me.grconstatus6.TabIndex = 1
        Me.grconstatus6.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus6})
        '
        'grvwstatus6
        '
        Me.grvwstatus6.GridControl = Me.grconstatus6
        Me.grvwstatus6.Name = "grvwstatus6"
        '
        'WinControlContainer7
        '
        Me.WinControlContainer7.LocationFloat = New DevExpress.Utils.PointFloat(48.16712!, 132.375!)
        Me.WinControlContainer7.Name = "WinControlContainer7"
        Me.WinControlContainer7.SizeF = New System.Drawing.SizeF(679.1246!, 20.49998!)
        Me.WinControlContainer7.WinControl = Me.grconstatus7
        '
        'grconstatus7
        '
        Me.grconstatus7.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus7.MainView = Me.grvwstatus7
        Me.grconstatus7.Name = "grconstatus7"
        Me.grconstatus7.Size = New System.Drawing.Size(652, 20)
        Me.grconstatus7.TabIndex = 1
        Me.grconstatus7.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus7})
        '
        'grvwstatus7
        '
        Me.grvwstatus7.GridControl = Me.grconstatus7
        Me.grvwstatus7.Name = "grvwstatus7"
        '
        'WinControlContainer8
        '
        Me.WinControlContainer8.LocationFloat = New DevExpress.Utils.PointFloat(48.16712!, 152.8749!)
        Me.WinControlContainer8.Name = "WinControlContainer8"
        Me.WinControlContainer8.SizeF = New System.Drawing.SizeF(679.1246!, 28.8333!)
        Me.WinControlContainer8.WinControl = Me.grconstatus8
        '
        'grconstatus8
        '
        Me.grconstatus8.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus8.MainView = Me.grvwstatus8
        Me.grconstatus8.Name = "grconstatus8"
        Me.grconstatus8.Size = New System.Drawing.Size(652, 28)
        Me.grconstatus8.TabIndex = 1
        Me.grconstatus8.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus8})
        '
        'grvwstatus8
        '
        Me.grvwstatus8.GridControl = Me.grconstatus8
        Me.grvwstatus8.Name = "grvwstatus8"
        '
        'WinControlContainer9
        '
        Me.WinControlContainer9.LocationFloat = New DevExpress.Utils.PointFloat(47.08347!, 181.7082!)
        Me.WinControlContainer9.Name = "WinControlContainer9"
        Me.WinControlContainer9.SizeF = New System.Drawing.SizeF(679.1247!, 25.70833!)
        Me.WinControlContainer9.WinControl = Me.grconstatus9
        '
        'grconstatus9
        '
        Me.grconstatus9.Location = New System.Drawing.Point(0, 0)
        Me.grconstatus9.MainView = Me.grvwstatus9
        Me.grconstatus9.Name = "grconstatus9"
        Me.grconstatus9.Size = New System.Drawing.Size(652, 25)
        Me.grconstatus9.TabIndex = 1
        Me.grconstatus9.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwstatus9})
        '
        'grvwstatus9
        '
        Me.grvwstatus9.GridControl = Me.grconstatus9
        Me.grvwstatus9.Name = "grvwstatus9"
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
        Me.BottomMargin.HeightF = 100.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlblCompanyHeader, Me.logoReportHeader})
        Me.PageHeader.HeightF = 85.41666!
        Me.PageHeader.Name = "PageHeader"
        '
        'xrlblCompanyHeader
        '
        Me.xrlblCompanyHeader.Font = New DevExpress.Drawing.DXFont("Times New Roman", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblCompanyHeader.ForeColor = System.Drawing.Color.SteelBlue
        Me.xrlblCompanyHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.999998!, 33.75003!)
        Me.xrlblCompanyHeader.Name = "xrlblCompanyHeader"
        Me.xrlblCompanyHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblCompanyHeader.SizeF = New System.Drawing.SizeF(656.8339!, 28.0!)
        Me.xrlblCompanyHeader.StylePriority.UseFont = False
        Me.xrlblCompanyHeader.StylePriority.UseForeColor = False
        Me.xrlblCompanyHeader.StylePriority.UseTextAlignment = False
        Me.xrlblCompanyHeader.Text = "SAMPLE COMPANY"
        Me.xrlblCompanyHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(691.6248!, 21.25002!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70837!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable20, Me.XrTable6, Me.XrTable19, Me.XrTable1, Me.xrlblfirmno, Me.XrTable5, Me.XrTable16, Me.XrLabel2, Me.XrLabel11, Me.XrTable18, Me.XrTable8, Me.XrTable17, Me.XrTable4, Me.XrTable15, Me.XrTable14, Me.XrTable13, Me.XrTable3, Me.XrTable12, Me.XrTable7, Me.XrTable11, Me.XrTable10, Me.XrTable2, Me.XrTable9, Me.lblTerminalCode, Me.xrlblcomclno, Me.rchtxtmatter, Me.xrlblrequestno, Me.xrlblstatus, Me.lblpcrno, Me.XrLabel1, Me.lblrejecttype, Me.lblrejectreason, Me.lblrejecttypecap, Me.lblreasoncap})
        Me.GroupHeader1.HeightF = 524.1667!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        '
        'XrTable20
        '
        Me.XrTable20.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable20.LocationFloat = New DevExpress.Utils.PointFloat(47.08382!, 0.0!)
        Me.XrTable20.Name = "XrTable20"
        Me.XrTable20.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRowAdd1, Me.XrTableRowAdd2, Me.XrTableRowAdd3})
        Me.XrTable20.SizeF = New System.Drawing.SizeF(267.1673!, 50.99999!)
        Me.XrTable20.StylePriority.UseFont = False
        '
        'XrTableRowAdd1
        '
        Me.XrTableRowAdd1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrlblcompanyadd1})
        Me.XrTableRowAdd1.Name = "XrTableRowAdd1"
        Me.XrTableRowAdd1.Weight = 1.0R
        '
        'xrlblcompanyadd1
        '
        Me.xrlblcompanyadd1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd1.Name = "xrlblcompanyadd1"
        Me.xrlblcompanyadd1.StylePriority.UseFont = False
        Me.xrlblcompanyadd1.Text = "xrlblcompanyadd1"
        Me.xrlblcompanyadd1.Weight = 3.0R
        '
        'XrTableRowAdd2
        '
        Me.XrTableRowAdd2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrlblcompanyadd2})
        Me.XrTableRowAdd2.Name = "XrTableRowAdd2"
        Me.XrTableRowAdd2.Weight = 1.0R
        '
        'xrlblcompanyadd2
        '
        Me.xrlblcompanyadd2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd2.Name = "xrlblcompanyadd2"
        Me.xrlblcompanyadd2.StylePriority.UseFont = False
        Me.xrlblcompanyadd2.Text = "xrlblcompanyadd2"
        Me.xrlblcompanyadd2.Weight = 3.0R
        '
        'XrTableRowAdd3
        '
        Me.XrTableRowAdd3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrlblcompanyadd3})
        Me.XrTableRowAdd3.Name = "XrTableRowAdd3"
        Me.XrTableRowAdd3.Weight = 1.0R
        '
        'xrlblcompanyadd3
        '
        Me.xrlblcompanyadd3.Font = New DevExpress.Drawing.DXFont("Times New Roman", 7.8!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.xrlblcompanyadd3.Name = "xrlblcompanyadd3"
        Me.xrlblcompanyadd3.StylePriority.UseFont = False
        Me.xrlblcompanyadd3.Text = "xrlblcompanyadd3"
        Me.xrlblcompanyadd3.Weight = 3.0R
        '
        'XrTable6
        '
        Me.XrTable6.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable6.LocationFloat = New DevExpress.Utils.PointFloat(47.08366!, 114.5002!)
        Me.XrTable6.Name = "XrTable6"
        Me.XrTable6.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTable6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow24, Me.XrTableRow25, Me.XrTableRow26, Me.XrTableRow27, Me.XrTableRow28, Me.XrTableRow29, Me.XrTableRow30, Me.XrTableRow31, Me.XrTableRow32, Me.XrTableRow33, Me.XrTableRow34, Me.XrTableRow35, Me.XrTableRow36, Me.XrTableRow40, Me.XrTableRow41, Me.XrTableRow42})
        Me.XrTable6.SizeF = New System.Drawing.SizeF(74.16662!, 306.6665!)
        Me.XrTable6.StylePriority.UseFont = False
        Me.XrTable6.StylePriority.UsePadding = False
        '
        'XrTableRow24
        '
        Me.XrTableRow24.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label2})
        Me.XrTableRow24.Name = "XrTableRow24"
        Me.XrTableRow24.Weight = 1.0R
        '
        'label2
        '
        Me.label2.CanShrink = True
        Me.label2.Name = "label2"
        Me.label2.Text = "label2"
        Me.label2.Weight = 3.0R
        '
        'XrTableRow25
        '
        Me.XrTableRow25.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label3})
        Me.XrTableRow25.Name = "XrTableRow25"
        Me.XrTableRow25.Weight = 1.0R
        '
        'label3
        '
        Me.label3.CanShrink = True
        Me.label3.Name = "label3"
        Me.label3.Text = "label3"
        Me.label3.Weight = 3.0R
        '
        'XrTableRow26
        '
        Me.XrTableRow26.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label4})
        Me.XrTableRow26.Name = "XrTableRow26"
        Me.XrTableRow26.Weight = 1.0R
        '
        'label4
        '
        Me.label4.CanShrink = True
        Me.label4.Name = "label4"
        Me.label4.Text = "label4"
        Me.label4.Weight = 3.0R
        '
        'XrTableRow27
        '
        Me.XrTableRow27.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label5})
        Me.XrTableRow27.Name = "XrTableRow27"
        Me.XrTableRow27.Weight = 1.0R
        '
        'label5
        '
        Me.label5.CanShrink = True
        Me.label5.Name = "label5"
        Me.label5.Text = "label5"
        Me.label5.Weight = 3.0R
        '
        'XrTableRow28
        '
        Me.XrTableRow28.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label7})
        Me.XrTableRow28.Name = "XrTableRow28"
        Me.XrTableRow28.Weight = 1.0R
        '
        'label7
        '
        Me.label7.CanShrink = True
        Me.label7.Name = "label7"
        Me.label7.Text = "label7"
        Me.label7.Weight = 3.0R
        '
        'XrTableRow29
        '
        Me.XrTableRow29.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label8})
        Me.XrTableRow29.Name = "XrTableRow29"
        Me.XrTableRow29.Weight = 1.0R
        '
        'label8
        '
        Me.label8.CanShrink = True
        Me.label8.Name = "label8"
        Me.label8.Text = "label8"
        Me.label8.Weight = 3.0R
        '
        'XrTableRow30
        '
        Me.XrTableRow30.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label9})
        Me.XrTableRow30.Name = "XrTableRow30"
        Me.XrTableRow30.Weight = 1.0R
        '
        'label9
        '
        Me.label9.CanShrink = True
        Me.label9.Name = "label9"
        Me.label9.Text = "label9"
        Me.label9.Weight = 3.0R
        '
        'XrTableRow31
        '
        Me.XrTableRow31.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label10})
        Me.XrTableRow31.Name = "XrTableRow31"
        Me.XrTableRow31.Weight = 1.0R
        '
        'label10
        '
        Me.label10.CanShrink = True
        Me.label10.Name = "label10"
        Me.label10.Text = "label10"
        Me.label10.Weight = 3.0R
        '
        'XrTableRow32
        '
        Me.XrTableRow32.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label11})
        Me.XrTableRow32.Name = "XrTableRow32"
        Me.XrTableRow32.Weight = 1.0R
        '
        'label11
        '
        Me.label11.CanShrink = True
        Me.label11.Name = "label11"
        Me.label11.Text = "label11"
        Me.label11.Weight = 3.0R
        '
        'XrTableRow33
        '
        Me.XrTableRow33.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label12})
        Me.XrTableRow33.Name = "XrTableRow33"
        Me.XrTableRow33.Weight = 1.0R
        '
        'label12
        '
        Me.label12.CanShrink = True
        Me.label12.Name = "label12"
        Me.label12.Text = "label12"
        Me.label12.Weight = 3.0R
        '
        'XrTableRow34
        '
        Me.XrTableRow34.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label13})
        Me.XrTableRow34.Name = "XrTableRow34"
        Me.XrTableRow34.Weight = 1.0R
        '
        'label13
        '
        Me.label13.CanShrink = True
        Me.label13.Name = "label13"
        Me.label13.Text = "label13"
        Me.label13.Weight = 3.0R
        '
        'XrTableRow35
        '
        Me.XrTableRow35.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label14})
        Me.XrTableRow35.Name = "XrTableRow35"
        Me.XrTableRow35.Weight = 1.0R
        '
        'label14
        '
        Me.label14.CanShrink = True
        Me.label14.Name = "label14"
        Me.label14.Text = "label14"
        Me.label14.Weight = 3.0R
        '
        'XrTableRow36
        '
        Me.XrTableRow36.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label15})
        Me.XrTableRow36.Name = "XrTableRow36"
        Me.XrTableRow36.Weight = 1.0R
        '
        'label15
        '
        Me.label15.CanShrink = True
        Me.label15.Name = "label15"
        Me.label15.Text = "label15"
        Me.label15.Weight = 3.0R
        '
        'XrTableRow40
        '
        Me.XrTableRow40.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label19})
        Me.XrTableRow40.Name = "XrTableRow40"
        Me.XrTableRow40.Weight = 1.0R
        '
        'label19
        '
        Me.label19.CanShrink = True
        Me.label19.Name = "label19"
        Me.label19.Text = "label19"
        Me.label19.Weight = 3.0R
        '
        'XrTableRow41
        '
        Me.XrTableRow41.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label20})
        Me.XrTableRow41.Name = "XrTableRow41"
        Me.XrTableRow41.Weight = 1.0R
        '
        'label20
        '
        Me.label20.CanShrink = True
        Me.label20.Name = "label20"
        Me.label20.Text = "label20"
        Me.label20.Weight = 3.0R
        '
        'XrTableRow42
        '
        Me.XrTableRow42.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label23})
        Me.XrTableRow42.Name = "XrTableRow42"
        Me.XrTableRow42.Weight = 1.0R
        '
        'label23
        '
        Me.label23.CanShrink = True
        Me.label23.Name = "label23"
        Me.label23.Text = "label23"
        Me.label23.Weight = 3.0R
        '
        'XrTable19
        '
        Me.XrTable19.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable19.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 325.3334!)
        Me.XrTable19.Name = "XrTable19"
        Me.XrTable19.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTable19.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow37, Me.XrTableRow38, Me.XrTableRow39})
        Me.XrTable19.SizeF = New System.Drawing.SizeF(81.99805!, 57.49997!)
        Me.XrTable19.StylePriority.UseFont = False
        Me.XrTable19.StylePriority.UsePadding = False
        '
        'XrTableRow37
        '
        Me.XrTableRow37.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label16})
        Me.XrTableRow37.Name = "XrTableRow37"
        Me.XrTableRow37.Weight = 1.0R
        '
        'label16
        '
        Me.label16.CanShrink = True
        Me.label16.Name = "label16"
        Me.label16.Text = "label16"
        Me.label16.Weight = 3.0R
        '
        'XrTableRow38
        '
        Me.XrTableRow38.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label17})
        Me.XrTableRow38.Name = "XrTableRow38"
        Me.XrTableRow38.Weight = 1.0R
        '
        'label17
        '
        Me.label17.CanShrink = True
        Me.label17.Name = "label17"
        Me.label17.Text = "label17"
        Me.label17.Weight = 3.0R
        '
        'XrTableRow39
        '
        Me.XrTableRow39.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label18})
        Me.XrTableRow39.Name = "XrTableRow39"
        Me.XrTableRow39.Weight = 1.0R
        '
        'label18
        '
        Me.label18.CanShrink = True
        Me.label18.Name = "label18"
        Me.label18.Text = "label18"
        Me.label18.Weight = 3.0R
        '
        'XrTable1
        '
        Me.XrTable1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(137.5848!, 114.5002!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow4, Me.XrTableRow5, Me.XrTableRow7, Me.XrTableRow8, Me.XrTableRow9, Me.XrTableRow10, Me.XrTableRow11, Me.XrTableRow12, Me.XrTableRow13, Me.XrTableRow14, Me.XrTableRow15, Me.XrTableRow19, Me.XrTableRow20, Me.XrTableRow23})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(270.0!, 306.6665!)
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UsePadding = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellAdd1})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCellAdd1
        '
        Me.XrTableCellAdd1.CanShrink = True
        Me.XrTableCellAdd1.Name = "XrTableCellAdd1"
        Me.XrTableCellAdd1.Text = "XrTableCellAdd1"
        Me.XrTableCellAdd1.Weight = 3.0R
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellAdd2})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCellAdd2
        '
        Me.XrTableCellAdd2.CanShrink = True
        Me.XrTableCellAdd2.Name = "XrTableCellAdd2"
        Me.XrTableCellAdd2.Text = "XrTableCellAdd2"
        Me.XrTableCellAdd2.Weight = 3.0R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellAdd3})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCellAdd3
        '
        Me.XrTableCellAdd3.CanShrink = True
        Me.XrTableCellAdd3.Name = "XrTableCellAdd3"
        Me.XrTableCellAdd3.Text = "XrTableCellAdd3"
        Me.XrTableCellAdd3.Weight = 3.0R
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCity})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCellCity
        '
        Me.XrTableCellCity.CanShrink = True
        Me.XrTableCellCity.Name = "XrTableCellCity"
        Me.XrTableCellCity.Text = "XrTableCellCity"
        Me.XrTableCellCity.Weight = 3.0R
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellState})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Weight = 1.0R
        '
        'XrTableCellState
        '
        Me.XrTableCellState.CanShrink = True
        Me.XrTableCellState.Name = "XrTableCellState"
        Me.XrTableCellState.Text = "XrTableCellState"
        Me.XrTableCellState.Weight = 3.0R
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCountry})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'XrTableCellCountry
        '
        Me.XrTableCellCountry.CanShrink = True
        Me.XrTableCellCountry.Name = "XrTableCellCountry"
        Me.XrTableCellCountry.Text = "XrTableCellCountry"
        Me.XrTableCellCountry.Weight = 3.0R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCorAdd1})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 1.0R
        '
        'XrTableCellCorAdd1
        '
        Me.XrTableCellCorAdd1.CanShrink = True
        Me.XrTableCellCorAdd1.Name = "XrTableCellCorAdd1"
        Me.XrTableCellCorAdd1.Text = "XrTableCellCorAdd1"
        Me.XrTableCellCorAdd1.Weight = 3.0R
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCorAdd2})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 1.0R
        '
        'XrTableCellCorAdd2
        '
        Me.XrTableCellCorAdd2.CanShrink = True
        Me.XrTableCellCorAdd2.Name = "XrTableCellCorAdd2"
        Me.XrTableCellCorAdd2.Text = "XrTableCellCorAdd2"
        Me.XrTableCellCorAdd2.Weight = 3.0R
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCorAdd3})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Weight = 1.0R
        '
        'XrTableCorAdd3
        '
        Me.XrTableCorAdd3.CanShrink = True
        Me.XrTableCorAdd3.Name = "XrTableCorAdd3"
        Me.XrTableCorAdd3.Text = "XrTableCorAdd3"
        Me.XrTableCorAdd3.Weight = 3.0R
        '
        'XrTableRow12
        '
        Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCorCity})
        Me.XrTableRow12.Name = "XrTableRow12"
        Me.XrTableRow12.Weight = 1.0R
        '
        'XrTableCellCorCity
        '
        Me.XrTableCellCorCity.CanShrink = True
        Me.XrTableCellCorCity.Name = "XrTableCellCorCity"
        Me.XrTableCellCorCity.Text = "XrTableCellCorCity"
        Me.XrTableCellCorCity.Weight = 3.0R
        '
        'XrTableRow13
        '
        Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCorPin})
        Me.XrTableRow13.Name = "XrTableRow13"
        Me.XrTableRow13.Weight = 1.0R
        '
        'XrTableCellCorPin
        '
        Me.XrTableCellCorPin.CanShrink = True
        Me.XrTableCellCorPin.Name = "XrTableCellCorPin"
        Me.XrTableCellCorPin.Text = "XrTableCellCorPin"
        Me.XrTableCellCorPin.Weight = 3.0R
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCorState})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Weight = 1.0R
        '
        'XrTableCellCorState
        '
        Me.XrTableCellCorState.CanShrink = True
        Me.XrTableCellCorState.Name = "XrTableCellCorState"
        Me.XrTableCellCorState.Text = "XrTableCellCorState"
        Me.XrTableCellCorState.Weight = 3.0R
        '
        'XrTableRow15
        '
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellCorCountry})
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Weight = 1.0R
        '
        'XrTableCellCorCountry
        '
        Me.XrTableCellCorCountry.CanShrink = True
        Me.XrTableCellCorCountry.Name = "XrTableCellCorCountry"
        Me.XrTableCellCorCountry.Text = "XrTableCellCorCountry"
        Me.XrTableCellCorCountry.Weight = 3.0R
        '
        'XrTableRow19
        '
        Me.XrTableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellFax})
        Me.XrTableRow19.Name = "XrTableRow19"
        Me.XrTableRow19.Weight = 1.0R
        '
        'XrTableCellFax
        '
        Me.XrTableCellFax.CanShrink = True
        Me.XrTableCellFax.Name = "XrTableCellFax"
        Me.XrTableCellFax.Text = "XrTableCellFax"
        Me.XrTableCellFax.Weight = 3.0R
        '
        'XrTableRow20
        '
        Me.XrTableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellPAN})
        Me.XrTableRow20.Name = "XrTableRow20"
        Me.XrTableRow20.Weight = 1.0R
        '
        'XrTableCellPAN
        '
        Me.XrTableCellPAN.CanShrink = True
        Me.XrTableCellPAN.Name = "XrTableCellPAN"
        Me.XrTableCellPAN.Text = "XrTableCellPAN"
        Me.XrTableCellPAN.Weight = 3.0R
        '
        'XrTableRow23
        '
        Me.XrTableRow23.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellSTDISD})
        Me.XrTableRow23.Name = "XrTableRow23"
        Me.XrTableRow23.Weight = 1.0R
        '
        'XrTableCellSTDISD
        '
        Me.XrTableCellSTDISD.CanShrink = True
        Me.XrTableCellSTDISD.Name = "XrTableCellSTDISD"
        Me.XrTableCellSTDISD.Text = "XrTableCellSTDISD"
        Me.XrTableCellSTDISD.Weight = 3.0R
        '
        'xrlblfirmno
        '
        Me.xrlblfirmno.LocationFloat = New DevExpress.Utils.PointFloat(24.75018!, 6.76!)
        Me.xrlblfirmno.Name = "xrlblfirmno"
        Me.xrlblfirmno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblfirmno.SizeF = New System.Drawing.SizeF(18.59727!, 5.119999!)
        Me.xrlblfirmno.Visible = False
        '
        'XrTable5
        '
        Me.XrTable5.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable5.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 248.667!)
        Me.XrTable5.Name = "XrTable5"
        Me.XrTable5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow22})
        Me.XrTable5.SizeF = New System.Drawing.SizeF(197.3324!, 19.16661!)
        Me.XrTable5.StylePriority.UseFont = False
        '
        'XrTableRow22
        '
        Me.XrTableRow22.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellDOB})
        Me.XrTableRow22.Name = "XrTableRow22"
        Me.XrTableRow22.Weight = 1.0R
        '
        'XrTableCellDOB
        '
        Me.XrTableCellDOB.Name = "XrTableCellDOB"
        Me.XrTableCellDOB.Text = "XrTableCellDOB"
        Me.XrTableCellDOB.Weight = 3.0R
        '
        'XrTable16
        '
        Me.XrTable16.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable16.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 325.3334!)
        Me.XrTable16.Name = "XrTable16"
        Me.XrTable16.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTable16.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow16, Me.XrTableRow17, Me.XrTableRow18})
        Me.XrTable16.SizeF = New System.Drawing.SizeF(197.3322!, 57.49997!)
        Me.XrTable16.StylePriority.UseFont = False
        Me.XrTable16.StylePriority.UsePadding = False
        '
        'XrTableRow16
        '
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellResno})
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Weight = 1.0R
        '
        'XrTableCellResno
        '
        Me.XrTableCellResno.CanShrink = True
        Me.XrTableCellResno.Name = "XrTableCellResno"
        Me.XrTableCellResno.Text = "XrTableCellResno"
        Me.XrTableCellResno.Weight = 3.0R
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellMobile})
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Weight = 1.0R
        '
        'XrTableCellMobile
        '
        Me.XrTableCellMobile.CanShrink = True
        Me.XrTableCellMobile.Name = "XrTableCellMobile"
        Me.XrTableCellMobile.Text = "XrTableCellMobile"
        Me.XrTableCellMobile.Weight = 3.0R
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellOffice})
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Weight = 1.0R
        '
        'XrTableCellOffice
        '
        Me.XrTableCellOffice.CanShrink = True
        Me.XrTableCellOffice.Name = "XrTableCellOffice"
        Me.XrTableCellOffice.Text = "XrTableCellOffice"
        Me.XrTableCellOffice.Weight = 3.0R
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(47.08366!, 61.00001!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(74.16662!, 17.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.Text = "PO Details"
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 133.1666!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(81.99792!, 19.66667!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.Text = "Status"
        '
        'XrTable18
        '
        Me.XrTable18.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable18.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 267.8337!)
        Me.XrTable18.Name = "XrTable18"
        Me.XrTable18.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow54})
        Me.XrTable18.SizeF = New System.Drawing.SizeF(197.3318!, 19.16663!)
        Me.XrTable18.StylePriority.UseFont = False
        '
        'XrTableRow54
        '
        Me.XrTableRow54.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell54})
        Me.XrTableRow54.Name = "XrTableRow54"
        Me.XrTableRow54.Weight = 1.0R
        '
        'XrTableCell54
        '
        Me.XrTableCell54.Name = "XrTableCell54"
        Me.XrTableCell54.Text = "XrTableCell54"
        Me.XrTableCell54.Weight = 3.0R
        '
        'XrTable8
        '
        Me.XrTable8.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable8.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 229.5004!)
        Me.XrTable8.Name = "XrTable8"
        Me.XrTable8.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow45})
        Me.XrTable8.SizeF = New System.Drawing.SizeF(81.99792!, 19.16666!)
        Me.XrTable8.StylePriority.UseFont = False
        '
        'XrTableRow45
        '
        Me.XrTableRow45.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label21})
        Me.XrTableRow45.Name = "XrTableRow45"
        Me.XrTableRow45.Weight = 1.0R
        '
        'label21
        '
        Me.label21.Name = "label21"
        Me.label21.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label21.StylePriority.UsePadding = False
        Me.label21.Text = "label21"
        Me.label21.Weight = 3.0R
        '
        'XrTable17
        '
        Me.XrTable17.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable17.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 267.8339!)
        Me.XrTable17.Name = "XrTable17"
        Me.XrTable17.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow53})
        Me.XrTable17.SizeF = New System.Drawing.SizeF(81.99799!, 19.16666!)
        Me.XrTable17.StylePriority.UseFont = False
        '
        'XrTableRow53
        '
        Me.XrTableRow53.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label53})
        Me.XrTableRow53.Name = "XrTableRow53"
        Me.XrTableRow53.Weight = 1.0R
        '
        'label53
        '
        Me.label53.Name = "label53"
        Me.label53.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label53.StylePriority.UsePadding = False
        Me.label53.Text = "label53"
        Me.label53.Weight = 3.0R
        '
        'XrTable4
        '
        Me.XrTable4.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable4.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 229.5002!)
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow21})
        Me.XrTable4.SizeF = New System.Drawing.SizeF(218.9171!, 19.16667!)
        Me.XrTable4.StylePriority.UseFont = False
        '
        'XrTableRow21
        '
        Me.XrTableRow21.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellEmail})
        Me.XrTableRow21.Name = "XrTableRow21"
        Me.XrTableRow21.Weight = 1.0R
        '
        'XrTableCellEmail
        '
        Me.XrTableCellEmail.Name = "XrTableCellEmail"
        Me.XrTableCellEmail.Text = "XrTableCellEmail"
        Me.XrTableCellEmail.Weight = 3.0R
        '
        'XrTable15
        '
        Me.XrTable15.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable15.LocationFloat = New DevExpress.Utils.PointFloat(540.4163!, 191.1668!)
        Me.XrTable15.Name = "XrTable15"
        Me.XrTable15.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow51})
        Me.XrTable15.SizeF = New System.Drawing.SizeF(169.6673!, 19.16667!)
        Me.XrTable15.StylePriority.UseFont = False
        '
        'XrTableRow51
        '
        Me.XrTableRow51.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell51})
        Me.XrTableRow51.Name = "XrTableRow51"
        Me.XrTableRow51.Weight = 1.0R
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.Text = "XrTableCell51"
        Me.XrTableCell51.Weight = 3.0R
        '
        'XrTable14
        '
        Me.XrTable14.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable14.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 191.1667!)
        Me.XrTable14.Name = "XrTable14"
        Me.XrTable14.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow50})
        Me.XrTable14.SizeF = New System.Drawing.SizeF(81.99799!, 19.16666!)
        Me.XrTable14.StylePriority.UseFont = False
        '
        'XrTableRow50
        '
        Me.XrTableRow50.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell50})
        Me.XrTableRow50.Name = "XrTableRow50"
        Me.XrTableRow50.Weight = 1.0R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTableCell50.StylePriority.UsePadding = False
        Me.XrTableCell50.Text = "XrTableCell50"
        Me.XrTableCell50.Weight = 3.0R
        '
        'XrTable13
        '
        Me.XrTable13.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable13.LocationFloat = New DevExpress.Utils.PointFloat(540.4163!, 172.0001!)
        Me.XrTable13.Name = "XrTable13"
        Me.XrTable13.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow49})
        Me.XrTable13.SizeF = New System.Drawing.SizeF(169.6673!, 19.16666!)
        Me.XrTable13.StylePriority.UseFont = False
        '
        'XrTableRow49
        '
        Me.XrTableRow49.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell49})
        Me.XrTableRow49.Name = "XrTableRow49"
        Me.XrTableRow49.Weight = 1.0R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.Text = "XrTableCell49"
        Me.XrTableCell49.Weight = 3.0R
        '
        'XrTable3
        '
        Me.XrTable3.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable3.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 287.0002!)
        Me.XrTable3.Name = "XrTable3"
        Me.XrTable3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.XrTable3.SizeF = New System.Drawing.SizeF(169.6672!, 19.16666!)
        Me.XrTable3.StylePriority.UseFont = False
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.Weight = 3.0R
        '
        'XrTable12
        '
        Me.XrTable12.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable12.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 172.0001!)
        Me.XrTable12.Name = "XrTable12"
        Me.XrTable12.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow48})
        Me.XrTable12.SizeF = New System.Drawing.SizeF(81.99799!, 19.16666!)
        Me.XrTable12.StylePriority.UseFont = False
        '
        'XrTableRow48
        '
        Me.XrTableRow48.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell48})
        Me.XrTableRow48.Name = "XrTableRow48"
        Me.XrTableRow48.Weight = 1.0R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTableCell48.StylePriority.UsePadding = False
        Me.XrTableCell48.Text = "Terminal Code :"
        Me.XrTableCell48.Weight = 3.0R
        '
        'XrTable7
        '
        Me.XrTable7.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable7.LocationFloat = New DevExpress.Utils.PointFloat(47.08366!, 89.49999!)
        Me.XrTable7.Name = "XrTable7"
        Me.XrTable7.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow43})
        Me.XrTable7.SizeF = New System.Drawing.SizeF(74.16662!, 25.0!)
        Me.XrTable7.StylePriority.UseFont = False
        '
        'XrTableRow43
        '
        Me.XrTableRow43.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label1})
        Me.XrTableRow43.Name = "XrTableRow43"
        Me.XrTableRow43.Weight = 1.0R
        '
        'label1
        '
        Me.label1.Name = "label1"
        Me.label1.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label1.StylePriority.UsePadding = False
        Me.label1.Text = "label1"
        Me.label1.Weight = 3.0R
        '
        'XrTable11
        '
        Me.XrTable11.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable11.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 210.3336!)
        Me.XrTable11.Name = "XrTable11"
        Me.XrTable11.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow47})
        Me.XrTable11.SizeF = New System.Drawing.SizeF(197.3324!, 19.16669!)
        Me.XrTable11.StylePriority.UseFont = False
        '
        'XrTableRow47
        '
        Me.XrTableRow47.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell25})
        Me.XrTableRow47.Name = "XrTableRow47"
        Me.XrTableRow47.Weight = 1.0R
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Text = "XrTableCell25"
        Me.XrTableCell25.Weight = 3.0R
        '
        'XrTable10
        '
        Me.XrTable10.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable10.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 210.3336!)
        Me.XrTable10.Name = "XrTable10"
        Me.XrTable10.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow44})
        Me.XrTable10.SizeF = New System.Drawing.SizeF(81.99792!, 19.16666!)
        Me.XrTable10.StylePriority.UseFont = False
        '
        'XrTableRow44
        '
        Me.XrTableRow44.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label44})
        Me.XrTableRow44.Name = "XrTableRow44"
        Me.XrTableRow44.Weight = 1.0R
        '
        'label44
        '
        Me.label44.Name = "label44"
        Me.label44.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label44.StylePriority.UsePadding = False
        Me.label44.Text = "label44"
        Me.label44.Weight = 3.0R
        '
        'XrTable2
        '
        Me.XrTable2.LocationFloat = New DevExpress.Utils.PointFloat(137.5848!, 89.49999!)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable2.SizeF = New System.Drawing.SizeF(270.0!, 25.00001!)
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellName})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCellName
        '
        Me.XrTableCellName.Multiline = True
        Me.XrTableCellName.Name = "XrTableCellName"
        Me.XrTableCellName.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.XrTableCellName.StylePriority.UsePadding = False
        Me.XrTableCellName.Text = "XrTableCellName"
        Me.XrTableCellName.Weight = 3.0R
        '
        'XrTable9
        '
        Me.XrTable9.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTable9.LocationFloat = New DevExpress.Utils.PointFloat(446.7517!, 248.6668!)
        Me.XrTable9.Name = "XrTable9"
        Me.XrTable9.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow46})
        Me.XrTable9.SizeF = New System.Drawing.SizeF(81.99792!, 19.16666!)
        Me.XrTable9.StylePriority.UseFont = False
        '
        'XrTableRow46
        '
        Me.XrTableRow46.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.label22})
        Me.XrTableRow46.Name = "XrTableRow46"
        Me.XrTableRow46.Weight = 1.0R
        '
        'label22
        '
        Me.label22.Name = "label22"
        Me.label22.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
        Me.label22.StylePriority.UsePadding = False
        Me.label22.Text = "label22"
        Me.label22.Weight = 3.0R
        '
        'lblTerminalCode
        '
        Me.lblTerminalCode.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblTerminalCode.LocationFloat = New DevExpress.Utils.PointFloat(540.4163!, 133.1666!)
        Me.lblTerminalCode.Name = "lblTerminalCode"
        Me.lblTerminalCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblTerminalCode.SizeF = New System.Drawing.SizeF(116.0002!, 19.66667!)
        Me.lblTerminalCode.StylePriority.UseFont = False
        Me.lblTerminalCode.Text = "lblTerminalCode"
        '
        'xrlblcomclno
        '
        Me.xrlblcomclno.LocationFloat = New DevExpress.Utils.PointFloat(24.75018!, 1.63999!)
        Me.xrlblcomclno.Name = "xrlblcomclno"
        Me.xrlblcomclno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblcomclno.SizeF = New System.Drawing.SizeF(18.59727!, 7.12!)
        Me.xrlblcomclno.Visible = False
        '
        'rchtxtmatter
        '
        Me.rchtxtmatter.CanShrink = True
        Me.rchtxtmatter.LocationFloat = New DevExpress.Utils.PointFloat(47.08366!, 445.0!)
        Me.rchtxtmatter.Name = "rchtxtmatter"
        Me.rchtxtmatter.SerializableRtfString = resources.GetString("rchtxtmatter.SerializableRtfString")
        Me.rchtxtmatter.SizeF = New System.Drawing.SizeF(711.1661!, 19.49997!)
        '
        'xrlblrequestno
        '
        Me.xrlblrequestno.LocationFloat = New DevExpress.Utils.PointFloat(24.75018!, 11.88001!)
        Me.xrlblrequestno.Name = "xrlblrequestno"
        Me.xrlblrequestno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblrequestno.SizeF = New System.Drawing.SizeF(18.59727!, 5.119999!)
        Me.xrlblrequestno.Visible = False
        '
        'xrlblstatus
        '
        Me.xrlblstatus.LocationFloat = New DevExpress.Utils.PointFloat(24.75018!, 17.00002!)
        Me.xrlblstatus.Name = "xrlblstatus"
        Me.xrlblstatus.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlblstatus.SizeF = New System.Drawing.SizeF(18.59727!, 5.119999!)
        Me.xrlblstatus.Visible = False
        '
        'lblpcrno
        '
        Me.lblpcrno.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblpcrno.LocationFloat = New DevExpress.Utils.PointFloat(540.4162!, 94.8333!)
        Me.lblpcrno.Name = "lblpcrno"
        Me.lblpcrno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblpcrno.SizeF = New System.Drawing.SizeF(169.6674!, 19.66667!)
        Me.lblpcrno.StylePriority.UseFont = False
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(446.7518!, 94.8333!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(81.99792!, 19.66669!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.Text = "PCR No."
        '
        'lblrejecttype
        '
        Me.lblrejecttype.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.lblrejecttype.LocationFloat = New DevExpress.Utils.PointFloat(169.5838!, 484.8334!)
        Me.lblrejecttype.Name = "lblrejecttype"
        Me.lblrejecttype.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblrejecttype.SizeF = New System.Drawing.SizeF(588.666!, 19.66669!)
        Me.lblrejecttype.StylePriority.UseFont = False
        '
        'lblrejectreason
        '
        Me.lblrejectreason.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.lblrejectreason.LocationFloat = New DevExpress.Utils.PointFloat(169.5838!, 504.5!)
        Me.lblrejectreason.Name = "lblrejectreason"
        Me.lblrejectreason.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblrejectreason.SizeF = New System.Drawing.SizeF(588.6658!, 19.66669!)
        Me.lblrejectreason.StylePriority.UseFont = False
        '
        'lblrejecttypecap
        '
        Me.lblrejecttypecap.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblrejecttypecap.LocationFloat = New DevExpress.Utils.PointFloat(47.08381!, 484.8334!)
        Me.lblrejecttypecap.Name = "lblrejecttypecap"
        Me.lblrejecttypecap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblrejecttypecap.SizeF = New System.Drawing.SizeF(103.3333!, 19.66669!)
        Me.lblrejecttypecap.StylePriority.UseFont = False
        Me.lblrejecttypecap.Text = "Rejection Type"
        '
        'lblreasoncap
        '
        Me.lblreasoncap.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.lblreasoncap.LocationFloat = New DevExpress.Utils.PointFloat(47.08381!, 504.5!)
        Me.lblreasoncap.Name = "lblreasoncap"
        Me.lblreasoncap.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblreasoncap.SizeF = New System.Drawing.SizeF(107.097!, 19.66669!)
        Me.lblreasoncap.StylePriority.UseFont = False
        Me.lblreasoncap.Text = "Reason"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rchtxtFooter})
        Me.GroupFooter1.HeightF = 100.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rchtxtFooter
        '
        Me.rchtxtFooter.CanShrink = True
        Me.rchtxtFooter.LocationFloat = New DevExpress.Utils.PointFloat(47.08382!, 10.00001!)
        Me.rchtxtFooter.Name = "rchtxtFooter"
        Me.rchtxtFooter.SerializableRtfString = resources.GetString("rchtxtFooter.SerializableRtfString")
        Me.rchtxtFooter.SizeF = New System.Drawing.SizeF(701.9995!, 29.5!)
        '
        'RptStockModifyLet
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageHeader, Me.GroupHeader1, Me.GroupFooter1})
        Me.Margins = New DevExpress.Drawing.DXMargins(21.0!, 46.0!, 0.0!, 100.0!)
        Me.Version = "18.1"
        CType(Me.grconstatus1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconstatus9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwstatus9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rchtxtmatter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rchtxtFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
