Partial Class ReportUtirptX
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ReportUtirptX))
        '
        'lblclcode
        '
        Me.lblclcode.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 0.0!)
        Me.lblclcode.Multiline = True
        Me.lblclcode.Name = "lblclcode"
        Me.lblclcode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblclcode.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblclcode.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblclname
        '
        Me.lblclname.LocationFloat = New DevExpress.Utils.PointFloat(78.83321!, 0.0!)
        Me.lblclname.Name = "lblclname"
        Me.lblclname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblclname.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(9.999949!, 0.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel1.StylePriority.UseBackColor = False
        Me.XrLabel1.StylePriority.UseBorderColor = False
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "Client Name "
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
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
        Me.BottomMargin.HeightF = 0.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblclstatus, Me.XrLabel3, Me.XrLabel2, Me.lblclname, Me.XrLabel8, Me.XrLabel9, Me.lblfathername, Me.XrLabel13, Me.lblnationality, Me.XrLabel12, Me.lblpan, Me.XrLabel1, Me.lblclcode, Me.XrLabel10, Me.lblbrdate, Me.XrLabel11, Me.lblsex, Me.XrLabel15, Me.lblactype, Me.lblmothernm, Me.XrLabel14, Me.lblcorraddr2, Me.lblcorrcity, Me.lblcorraddr3, Me.lblcorraddr1, Me.XrLabel16, Me.XrLabel19, Me.lblcorrstate, Me.XrLabel17, Me.lblcorrpin, Me.XrLabel18, Me.lblcorrcountry, Me.lblperaddr1, Me.lblperaddr2, Me.XrLabel20, Me.lblperaddr3, Me.lblpercity, Me.XrLabel24, Me.XrLabel26, Me.lblperstate, Me.lblperpin, Me.lblpercountry, Me.XrLabel23, Me.XrLabel21, Me.XrLabel28, Me.XrLabel25, Me.lbltelno, Me.XrLabel27, Me.lbloffno, Me.XrLabel29, Me.lblmobile, Me.XrLabel30, Me.XrLabel31, Me.lbleducation, Me.XrLabel34, Me.lbloccupation, Me.lblfax, Me.XrLabel22, Me.XrLabel32, Me.lblincome, Me.lblemail, Me.XrLabel33, Me.XrLabel35, Me.lbllinkbankname, Me.XrLabel36, Me.lbllinkbankac, Me.XrLabel37, Me.XrLabel39, Me.lblbankname, Me.XrLabel41, Me.lblchqno, Me.XrLabel38, Me.lbllinkmicrcode, Me.XrLabel43, Me.lblchqamt, Me.XrLabel45, Me.XrLabel42, Me.lblshholdernm, Me.lblshaddr1, Me.lblshaddr2, Me.lblshaddr3, Me.XrLabel48, Me.lblshcity, Me.XrLabel50, Me.lblshstate, Me.lblshholderpan, Me.XrLabel40, Me.XrLabel52, Me.lblshpin, Me.XrLabel54, Me.lblshcountry, Me.XrLabel58, Me.lblthname, Me.lblthaddr1, Me.lblthaddr2, Me.lblthaddr3, Me.XrLabel53, Me.lblthcity, Me.XrLabel56, Me.lblthstate, Me.lblthpan, Me.XrLabel44, Me.XrLabel60, Me.lblthpin, Me.XrLabel62, Me.lblthcountry, Me.lblnomineename, Me.XrLabel46, Me.lblnomineeaddr1, Me.lblnomineeaddr2, Me.lblnomineeaddr3, Me.XrLabel57, Me.lblnomineecity, Me.XrLabel61, Me.lblnomineestate, Me.XrLabel55, Me.lblgardianname, Me.lblgardianaddr1, Me.lblgardianadd2, Me.lblgardianaddr3, Me.XrLabel49, Me.lblnomineerel, Me.XrLabel47, Me.lblminordob, Me.XrLabel51, Me.lblnomineepin, Me.XrLabel59, Me.lblnomineecountry, Me.XrLabel71, Me.lblgardianrelation, Me.XrLabel75, Me.lblgardiancity, Me.XrLabel69, Me.lblgardianstate, Me.XrLabel63, Me.lblgardiantelno, Me.XrLabel65, Me.lblgardianfax, Me.XrLabel67, Me.lblgardianpin, Me.lblgardiancountry, Me.XrLabel77, Me.XrLabel68, Me.lblgardianemail})
        Me.GroupHeader1.HeightF = 899.1667!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrLabel2
        '
        Me.XrLabel2.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel2.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 0.0!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel2.StylePriority.UseBackColor = False
        Me.XrLabel2.StylePriority.UseBorderColor = False
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "Client Code"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel11.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 31.99999!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel11.StylePriority.UseBackColor = False
        Me.XrLabel11.StylePriority.UseBorderColor = False
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "Sex"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel15
        '
        Me.XrLabel15.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel15.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 47.99998!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel15.StylePriority.UseBackColor = False
        Me.XrLabel15.StylePriority.UseBorderColor = False
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "Account type"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel51
        '
        Me.XrLabel51.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel51.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel51.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel51.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 731.1665!)
        Me.XrLabel51.Name = "XrLabel51"
        Me.XrLabel51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel51.SizeF = New System.Drawing.SizeF(68.83002!, 15.50008!)
        Me.XrLabel51.StylePriority.UseBackColor = False
        Me.XrLabel51.StylePriority.UseBorderColor = False
        Me.XrLabel51.StylePriority.UseFont = False
        Me.XrLabel51.StylePriority.UseTextAlignment = False
        Me.XrLabel51.Text = "Pin"
        Me.XrLabel51.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'GroupFooter1
        '
        Me.GroupFooter1.HeightF = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.ntxtReportRepNo, Me.ctxtReportNo, Me.ctxtReportHeader, Me.ctxtState, Me.ctxtCityPinCode, Me.ctxtAddress123, Me.ctxtReportCompanyName, Me.logoReportHeader, Me.ntxtReportPageno, Me.ctxtReportPageNo, Me.ctxtReportRunTime, Me.ntxtReportRunTime, Me.ctxtReportRunDate, Me.dtxtReportRunDate})
        Me.GroupHeader2.HeightF = 130.0001!
        Me.GroupHeader2.Level = 1
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'ntxtReportRepNo
        '
        Me.ntxtReportRepNo.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRepNo.LocationFloat = New DevExpress.Utils.PointFloat(629.1667!, 10.0!)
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
        Me.ctxtReportNo.LocationFloat = New DevExpress.Utils.PointFloat(579.1667!, 10.0!)
        Me.ctxtReportNo.Name = "ctxtReportNo"
        Me.ctxtReportNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportNo.SizeF = New System.Drawing.SizeF(41.0!, 15.5!)
        Me.ctxtReportNo.StylePriority.UseBorderColor = False
        Me.ctxtReportNo.StylePriority.UseFont = False
        Me.ctxtReportNo.Text = "Report : "
        '
        'ctxtReportHeader
        '
        Me.ctxtReportHeader.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 105.3333!)
        Me.ctxtReportHeader.Name = "ctxtReportHeader"
        Me.ctxtReportHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportHeader.SizeF = New System.Drawing.SizeF(710.4583!, 18.0!)
        Me.ctxtReportHeader.StylePriority.UseFont = False
        Me.ctxtReportHeader.Text = "CLIENTS DETAILS"
        '
        'ctxtState
        '
        Me.ctxtState.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 83.50001!)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtState.SizeF = New System.Drawing.SizeF(710.4583!, 15.0!)
        Me.ctxtState.StylePriority.UseFont = False
        Me.ctxtState.Text = "ctxtState"
        '
        'ctxtCityPinCode
        '
        Me.ctxtCityPinCode.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCityPinCode.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 68.50001!)
        Me.ctxtCityPinCode.Name = "ctxtCityPinCode"
        Me.ctxtCityPinCode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtCityPinCode.SizeF = New System.Drawing.SizeF(710.4583!, 15.0!)
        Me.ctxtCityPinCode.StylePriority.UseFont = False
        Me.ctxtCityPinCode.Text = "ctxtCityPinCode"
        '
        'ctxtAddress123
        '
        Me.ctxtAddress123.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress123.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 53.50001!)
        Me.ctxtAddress123.Name = "ctxtAddress123"
        Me.ctxtAddress123.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtAddress123.SizeF = New System.Drawing.SizeF(710.4583!, 15.0!)
        Me.ctxtAddress123.StylePriority.UseFont = False
        Me.ctxtAddress123.Text = "ctxtAddress123"
        '
        'ctxtReportCompanyName
        '
        Me.ctxtReportCompanyName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReportCompanyName.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.ctxtReportCompanyName.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 30.50001!)
        Me.ctxtReportCompanyName.Name = "ctxtReportCompanyName"
        Me.ctxtReportCompanyName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportCompanyName.SizeF = New System.Drawing.SizeF(710.4583!, 23.00001!)
        Me.ctxtReportCompanyName.StylePriority.UseFont = False
        Me.ctxtReportCompanyName.StylePriority.UseForeColor = False
        Me.ctxtReportCompanyName.Text = "ctxtReportCompanyName"
        '
        'logoReportHeader
        '
        Me.logoReportHeader.Image = CType(resources.GetObject("logoReportHeader.Image"), System.Drawing.Image)
        Me.logoReportHeader.LocationFloat = New DevExpress.Utils.PointFloat(731.2917!, 10.0!)
        Me.logoReportHeader.Name = "logoReportHeader"
        Me.logoReportHeader.SizeF = New System.Drawing.SizeF(67.70831!, 56.00001!)
        Me.logoReportHeader.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'ntxtReportPageno
        '
        Me.ntxtReportPageno.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportPageno.LocationFloat = New DevExpress.Utils.PointFloat(459.8332!, 10.0!)
        Me.ntxtReportPageno.Name = "ntxtReportPageno"
        Me.ntxtReportPageno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportPageno.SizeF = New System.Drawing.SizeF(49.33337!, 15.5!)
        Me.ntxtReportPageno.StylePriority.UseFont = False
        '
        'ctxtReportPageNo
        '
        Me.ctxtReportPageNo.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportPageNo.CanGrow = False
        Me.ctxtReportPageNo.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportPageNo.LocationFloat = New DevExpress.Utils.PointFloat(397.3332!, 10.0!)
        Me.ctxtReportPageNo.Name = "ctxtReportPageNo"
        Me.ctxtReportPageNo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportPageNo.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportPageNo.StylePriority.UseBorderColor = False
        Me.ctxtReportPageNo.StylePriority.UseFont = False
        Me.ctxtReportPageNo.Text = "Page No. :"
        '
        'ctxtReportRunTime
        '
        Me.ctxtReportRunTime.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunTime.CanGrow = False
        Me.ctxtReportRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(190.0!, 10.0!)
        Me.ctxtReportRunTime.Name = "ctxtReportRunTime"
        Me.ctxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunTime.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunTime.StylePriority.UseBorderColor = False
        Me.ctxtReportRunTime.StylePriority.UseFont = False
        Me.ctxtReportRunTime.Text = "Run Time :"
        '
        'ntxtReportRunTime
        '
        Me.ntxtReportRunTime.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtReportRunTime.Format = "{0:hh:mm:ss tt}"
        Me.ntxtReportRunTime.LocationFloat = New DevExpress.Utils.PointFloat(252.5!, 10.0!)
        Me.ntxtReportRunTime.Name = "ntxtReportRunTime"
        Me.ntxtReportRunTime.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ntxtReportRunTime.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.ntxtReportRunTime.SizeF = New System.Drawing.SizeF(79.16669!, 15.5!)
        Me.ntxtReportRunTime.StylePriority.UseFont = False
        '
        'ctxtReportRunDate
        '
        Me.ctxtReportRunDate.BorderColor = System.Drawing.Color.Transparent
        Me.ctxtReportRunDate.CanGrow = False
        Me.ctxtReportRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.ctxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 10.0!)
        Me.ctxtReportRunDate.Name = "ctxtReportRunDate"
        Me.ctxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ctxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.ctxtReportRunDate.StylePriority.UseBorderColor = False
        Me.ctxtReportRunDate.StylePriority.UseFont = False
        Me.ctxtReportRunDate.Text = "Run Date : "
        '
        'dtxtReportRunDate
        '
        Me.dtxtReportRunDate.Font = New System.Drawing.Font("Times New Roman", 7.8!)
        Me.dtxtReportRunDate.Format = "{0:dd/MM/yyyy}"
        Me.dtxtReportRunDate.LocationFloat = New DevExpress.Utils.PointFloat(72.50005!, 10.0!)
        Me.dtxtReportRunDate.Name = "dtxtReportRunDate"
        Me.dtxtReportRunDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.dtxtReportRunDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.dtxtReportRunDate.SizeF = New System.Drawing.SizeF(60.0!, 15.5!)
        Me.dtxtReportRunDate.StylePriority.UseFont = False
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Expanded = False
        Me.GroupFooter2.HeightF = 0.0!
        Me.GroupFooter2.Level = 1
        Me.GroupFooter2.Name = "GroupFooter2"
        '
        'XrLabel3
        '
        Me.XrLabel3.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel3.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(212.67!, 47.99998!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel3.StylePriority.UseBackColor = False
        Me.XrLabel3.StylePriority.UseBorderColor = False
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "Client Status"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblclstatus
        '
        Me.lblclstatus.LocationFloat = New DevExpress.Utils.PointFloat(281.5!, 47.99998!)
        Me.lblclstatus.Name = "lblclstatus"
        Me.lblclstatus.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblclstatus.SizeF = New System.Drawing.SizeF(108.3301!, 16.0!)
        '
        'ReportUtirptX
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.GroupFooter1, Me.GroupHeader2, Me.GroupFooter2})
        Me.Margins = New System.Drawing.Printing.Margins(17, 24, 0, 0)
        Me.Version = "11.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
