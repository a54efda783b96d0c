Partial Class ReportUtirptX
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Microsoft Designer
    'It can be modified using the Microsoft Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'XrLabel58
        '
        Me.XrLabel58.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblthstate
        '
        Me.lblthstate.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 635.1665!)
        Me.lblthstate.Name = "lblthstate"
        Me.lblthstate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthstate.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel60
        '
        Me.XrLabel60.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel60.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel60.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel60.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 617.1666!)
        Me.XrLabel60.Name = "XrLabel60"
        Me.XrLabel60.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel60.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel60.StylePriority.UseBackColor = False
        Me.XrLabel60.StylePriority.UseBorderColor = False
        Me.XrLabel60.StylePriority.UseFont = False
        Me.XrLabel60.StylePriority.UseTextAlignment = False
        Me.XrLabel60.Text = "Pin"
        Me.XrLabel60.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblthcountry
        '
        Me.lblthcountry.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 635.1665!)
        Me.lblthcountry.Name = "lblthcountry"
        Me.lblthcountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthcountry.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        '
        'XrLabel62
        '
        Me.XrLabel62.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel62.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel62.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel62.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 635.1665!)
        Me.XrLabel62.Name = "XrLabel62"
        Me.XrLabel62.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel62.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel62.StylePriority.UseBackColor = False
        Me.XrLabel62.StylePriority.UseBorderColor = False
        Me.XrLabel62.StylePriority.UseFont = False
        Me.XrLabel62.StylePriority.UseTextAlignment = False
        Me.XrLabel62.Text = "Country"
        Me.XrLabel62.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblthpin
        '
        Me.lblthpin.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 617.1666!)
        Me.lblthpin.Name = "lblthpin"
        Me.lblthpin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthpin.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblthpin.StylePriority.UseTextAlignment = False
        Me.lblthpin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel56
        '
        Me.XrLabel56.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel56.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel56.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel56.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 635.1665!)
        Me.XrLabel56.Name = "XrLabel56"
        Me.XrLabel56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel56.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel56.StylePriority.UseBackColor = False
        Me.XrLabel56.StylePriority.UseBorderColor = False
        Me.XrLabel56.StylePriority.UseFont = False
        Me.XrLabel56.StylePriority.UseTextAlignment = False
        Me.XrLabel56.Text = "State"
        Me.XrLabel56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblthaddr1
        '
        Me.lblthaddr1.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 567.1666!)
        Me.lblthaddr1.Name = "lblthaddr1"
        Me.lblthaddr1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthaddr1.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblthname
        '
        Me.lblthname.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 551.1666!)
        Me.lblthname.Name = "lblthname"
        Me.lblthname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthname.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel44
        '
        Me.XrLabel44.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel44.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel44.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 551.1666!)
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel44.StylePriority.UseBackColor = False
        Me.XrLabel44.StylePriority.UseBorderColor = False
        Me.XrLabel44.StylePriority.UseFont = False
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel44.Text = "3rd Holders"
        Me.XrLabel44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblthaddr2
        '
        Me.lblthaddr2.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 583.1665!)
        Me.lblthaddr2.Name = "lblthaddr2"
        Me.lblthaddr2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthaddr2.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblthcity
        '
        Me.lblthcity.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 617.1666!)
        Me.lblthcity.Name = "lblthcity"
        Me.lblthcity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthcity.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel53
        '
        Me.XrLabel53.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel53.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel53.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel53.LocationFloat = New DevExpress.Utils.PointFloat(10.00005!, 617.1666!)
        Me.XrLabel53.Name = "XrLabel53"
        Me.XrLabel53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel53.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel53.StylePriority.UseBackColor = False
        Me.XrLabel53.StylePriority.UseBorderColor = False
        Me.XrLabel53.StylePriority.UseFont = False
        Me.XrLabel53.StylePriority.UseTextAlignment = False
        Me.XrLabel53.Text = "City"
        Me.XrLabel53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblthaddr3
        '
        Me.lblthaddr3.LocationFloat = New DevExpress.Utils.PointFloat(78.83326!, 599.1666!)
        Me.lblthaddr3.Name = "lblthaddr3"
        Me.lblthaddr3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblthaddr3.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel52
        '
        Me.XrLabel52.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel52.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel52.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel52.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 518.3333!)
        Me.XrLabel52.Name = "XrLabel52"
        Me.XrLabel52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel52.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel52.StylePriority.UseBackColor = False
        Me.XrLabel52.StylePriority.UseBorderColor = False
        Me.XrLabel52.StylePriority.UseFont = False
        Me.XrLabel52.StylePriority.UseTextAlignment = False
        Me.XrLabel52.Text = "Pin"
        Me.XrLabel52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblshstate
        '
        Me.lblshstate.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 534.3333!)
        Me.lblshstate.Name = "lblshstate"
        Me.lblshstate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshstate.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblshpin
        '
        Me.lblshpin.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 518.3333!)
        Me.lblshpin.Name = "lblshpin"
        Me.lblshpin.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshpin.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblshpin.StylePriority.UseTextAlignment = False
        Me.lblshpin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblshcountry
        '
        Me.lblshcountry.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 534.3333!)
        Me.lblshcountry.Name = "lblshcountry"
        Me.lblshcountry.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshcountry.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        '
        'XrLabel54
        '
        Me.XrLabel54.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel54.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel54.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel54.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 534.3333!)
        Me.XrLabel54.Name = "XrLabel54"
        Me.XrLabel54.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel54.SizeF = New System.Drawing.SizeF(68.83!, 16.0!)
        Me.XrLabel54.StylePriority.UseBackColor = False
        Me.XrLabel54.StylePriority.UseBorderColor = False
        Me.XrLabel54.StylePriority.UseFont = False
        Me.XrLabel54.StylePriority.UseTextAlignment = False
        Me.XrLabel54.Text = "Country"
        Me.XrLabel54.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel50
        '
        Me.XrLabel50.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel50.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel50.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel50.LocationFloat = New DevExpress.Utils.PointFloat(9.999936!, 534.3333!)
        Me.XrLabel50.Name = "XrLabel50"
        Me.XrLabel50.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel50.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel50.StylePriority.UseBackColor = False
        Me.XrLabel50.StylePriority.UseBorderColor = False
        Me.XrLabel50.StylePriority.UseFont = False
        Me.XrLabel50.StylePriority.UseTextAlignment = False
        Me.XrLabel50.Text = "State"
        Me.XrLabel50.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblshaddr2
        '
        Me.lblshaddr2.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 486.3332!)
        Me.lblshaddr2.Name = "lblshaddr2"
        Me.lblshaddr2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshaddr2.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblshaddr1
        '
        Me.lblshaddr1.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 470.3333!)
        Me.lblshaddr1.Name = "lblshaddr1"
        Me.lblshaddr1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshaddr1.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblshaddr3
        '
        Me.lblshaddr3.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 502.3332!)
        Me.lblshaddr3.Name = "lblshaddr3"
        Me.lblshaddr3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshaddr3.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'lblshcity
        '
        Me.lblshcity.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 518.3333!)
        Me.lblshcity.Name = "lblshcity"
        Me.lblshcity.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshcity.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel48
        '
        Me.XrLabel48.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel48.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel48.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel48.LocationFloat = New DevExpress.Utils.PointFloat(9.999936!, 518.3333!)
        Me.XrLabel48.Name = "XrLabel48"
        Me.XrLabel48.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel48.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel48.StylePriority.UseBackColor = False
        Me.XrLabel48.StylePriority.UseBorderColor = False
        Me.XrLabel48.StylePriority.UseFont = False
        Me.XrLabel48.StylePriority.UseTextAlignment = False
        Me.XrLabel48.Text = "City"
        Me.XrLabel48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel45
        '
        Me.XrLabel45.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel45.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel45.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel45.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 454.3332!)
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel45.SizeF = New System.Drawing.SizeF(63.17!, 16.0!)
        Me.XrLabel45.StylePriority.UseBackColor = False
        Me.XrLabel45.StylePriority.UseBorderColor = False
        Me.XrLabel45.StylePriority.UseFont = False
        Me.XrLabel45.StylePriority.UseTextAlignment = False
        Me.XrLabel45.Text = "Pan No"
        Me.XrLabel45.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblshholderpan
        '
        Me.lblshholderpan.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 454.3332!)
        Me.lblshholderpan.Multiline = True
        Me.lblshholderpan.Name = "lblshholderpan"
        Me.lblshholderpan.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshholderpan.SizeF = New System.Drawing.SizeF(155.83!, 16.0!)
        Me.lblshholderpan.Text = vbCrLf
        '
        'XrLabel42
        '
        Me.XrLabel42.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel42.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel42.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(9.999936!, 454.3332!)
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel42.StylePriority.UseBackColor = False
        Me.XrLabel42.StylePriority.UseBorderColor = False
        Me.XrLabel42.StylePriority.UseFont = False
        Me.XrLabel42.StylePriority.UseTextAlignment = False
        Me.XrLabel42.Text = "2nd Holders "
        Me.XrLabel42.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblshholdernm
        '
        Me.lblshholdernm.LocationFloat = New DevExpress.Utils.PointFloat(78.83315!, 454.3332!)
        Me.lblshholdernm.Name = "lblshholdernm"
        Me.lblshholdernm.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblshholdernm.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel40
        '
        Me.XrLabel40.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel40.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel40.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel40.ForeColor = System.Drawing.Color.Crimson
        Me.XrLabel40.LocationFloat = New DevExpress.Utils.PointFloat(9.999936!, 438.3332!)
        Me.XrLabel40.Name = "XrLabel40"
        Me.XrLabel40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel40.SizeF = New System.Drawing.SizeF(128.83!, 16.0!)
        Me.XrLabel40.StylePriority.UseBackColor = False
        Me.XrLabel40.StylePriority.UseBorderColor = False
        Me.XrLabel40.StylePriority.UseFont = False
        Me.XrLabel40.StylePriority.UseForeColor = False
        Me.XrLabel40.StylePriority.UseTextAlignment = False
        Me.XrLabel40.Text = "Holders Details"
        Me.XrLabel40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'lblchqno
        '
        Me.lblchqno.LocationFloat = New DevExpress.Utils.PointFloat(78.83322!, 422.3332!)
        Me.lblchqno.Name = "lblchqno"
        Me.lblchqno.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblchqno.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel43
        '
        Me.XrLabel43.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel43.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel43.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel43.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 406.3333!)
        Me.XrLabel43.Name = "XrLabel43"
        Me.XrLabel43.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel43.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel43.StylePriority.UseBackColor = False
        Me.XrLabel43.StylePriority.UseBorderColor = False
        Me.XrLabel43.StylePriority.UseFont = False
        Me.XrLabel43.StylePriority.UseTextAlignment = False
        Me.XrLabel43.Text = "Cheque Amt"
        Me.XrLabel43.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblchqamt
        '
        Me.lblchqamt.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 406.3333!)
        Me.lblchqamt.Name = "lblchqamt"
        Me.lblchqamt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblchqamt.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel39
        '
        Me.XrLabel39.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel39.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel39.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel39.LocationFloat = New DevExpress.Utils.PointFloat(9.999988!, 406.3333!)
        Me.XrLabel39.Name = "XrLabel39"
        Me.XrLabel39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel39.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel39.StylePriority.UseBackColor = False
        Me.XrLabel39.StylePriority.UseBorderColor = False
        Me.XrLabel39.StylePriority.UseFont = False
        Me.XrLabel39.StylePriority.UseTextAlignment = False
        Me.XrLabel39.Text = "Bank Name"
        Me.XrLabel39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lblbankname
        '
        Me.lblbankname.LocationFloat = New DevExpress.Utils.PointFloat(78.83322!, 406.3333!)
        Me.lblbankname.Name = "lblbankname"
        Me.lblbankname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblbankname.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel41
        '
        Me.XrLabel41.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel41.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel41.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel41.LocationFloat = New DevExpress.Utils.PointFloat(9.999988!, 422.3332!)
        Me.XrLabel41.Name = "XrLabel41"
        Me.XrLabel41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel41.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel41.StylePriority.UseBackColor = False
        Me.XrLabel41.StylePriority.UseBorderColor = False
        Me.XrLabel41.StylePriority.UseFont = False
        Me.XrLabel41.StylePriority.UseTextAlignment = False
        Me.XrLabel41.Text = "Cheque No"
        Me.XrLabel41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel37
        '
        Me.XrLabel37.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel37.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel37.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel37.ForeColor = System.Drawing.Color.Crimson
        Me.XrLabel37.LocationFloat = New DevExpress.Utils.PointFloat(9.999988!, 390.3333!)
        Me.XrLabel37.Name = "XrLabel37"
        Me.XrLabel37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel37.SizeF = New System.Drawing.SizeF(218.5!, 16.0!)
        Me.XrLabel37.StylePriority.UseBackColor = False
        Me.XrLabel37.StylePriority.UseBorderColor = False
        Me.XrLabel37.StylePriority.UseFont = False
        Me.XrLabel37.StylePriority.UseForeColor = False
        Me.XrLabel37.StylePriority.UseTextAlignment = False
        Me.XrLabel37.Text = "Account Opening cheque details"
        Me.XrLabel37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel38
        '
        Me.XrLabel38.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel38.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel38.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel38.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 358.3333!)
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel38.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel38.StylePriority.UseBackColor = False
        Me.XrLabel38.StylePriority.UseBorderColor = False
        Me.XrLabel38.StylePriority.UseFont = False
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        Me.XrLabel38.Text = "MICR code "
        Me.XrLabel38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lbllinkmicrcode
        '
        Me.lbllinkmicrcode.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 358.3333!)
        Me.lbllinkmicrcode.Name = "lbllinkmicrcode"
        Me.lbllinkmicrcode.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbllinkmicrcode.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel36
        '
        Me.XrLabel36.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel36.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel36.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel36.LocationFloat = New DevExpress.Utils.PointFloat(9.999988!, 374.3333!)
        Me.XrLabel36.Name = "XrLabel36"
        Me.XrLabel36.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel36.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel36.StylePriority.UseBackColor = False
        Me.XrLabel36.StylePriority.UseBorderColor = False
        Me.XrLabel36.StylePriority.UseFont = False
        Me.XrLabel36.StylePriority.UseTextAlignment = False
        Me.XrLabel36.Text = "Bank A/c No."
        Me.XrLabel36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lbllinkbankac
        '
        Me.lbllinkbankac.LocationFloat = New DevExpress.Utils.PointFloat(78.83322!, 374.3333!)
        Me.lbllinkbankac.Name = "lbllinkbankac"
        Me.lbllinkbankac.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbllinkbankac.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'lbllinkbankname
        '
        Me.lbllinkbankname.LocationFloat = New DevExpress.Utils.PointFloat(78.83322!, 358.3333!)
        Me.lbllinkbankname.Name = "lbllinkbankname"
        Me.lbllinkbankname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbllinkbankname.SizeF = New System.Drawing.SizeF(311.0!, 16.0!)
        '
        'XrLabel35
        '
        Me.XrLabel35.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel35.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel35.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel35.LocationFloat = New DevExpress.Utils.PointFloat(9.999988!, 358.3333!)
        Me.XrLabel35.Name = "XrLabel35"
        Me.XrLabel35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel35.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel35.StylePriority.UseBackColor = False
        Me.XrLabel35.StylePriority.UseBorderColor = False
        Me.XrLabel35.StylePriority.UseFont = False
        Me.XrLabel35.StylePriority.UseTextAlignment = False
        Me.XrLabel35.Text = "Bank Name"
        Me.XrLabel35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel33
        '
        Me.XrLabel33.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel33.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel33.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel33.ForeColor = System.Drawing.Color.Crimson
        Me.XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(9.996758!, 342.3333!)
        Me.XrLabel33.Name = "XrLabel33"
        Me.XrLabel33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel33.SizeF = New System.Drawing.SizeF(128.8332!, 16.00003!)
        Me.XrLabel33.StylePriority.UseBackColor = False
        Me.XrLabel33.StylePriority.UseBorderColor = False
        Me.XrLabel33.StylePriority.UseFont = False
        Me.XrLabel33.StylePriority.UseForeColor = False
        Me.XrLabel33.StylePriority.UseTextAlignment = False
        Me.XrLabel33.Text = "Linked Bank details"
        Me.XrLabel33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel34
        '
        Me.XrLabel34.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel34.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel34.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel34.LocationFloat = New DevExpress.Utils.PointFloat(247.5!, 326.3333!)
        Me.XrLabel34.Name = "XrLabel34"
        Me.XrLabel34.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel34.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel34.StylePriority.UseBackColor = False
        Me.XrLabel34.StylePriority.UseBorderColor = False
        Me.XrLabel34.StylePriority.UseFont = False
        Me.XrLabel34.StylePriority.UseTextAlignment = False
        Me.XrLabel34.Text = "Occupation "
        Me.XrLabel34.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'lbleducation
        '
        Me.lbleducation.LocationFloat = New DevExpress.Utils.PointFloat(78.83316!, 326.3333!)
        Me.lbleducation.Name = "lbleducation"
        Me.lbleducation.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbleducation.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'lblincome
        '
        Me.lblincome.LocationFloat = New DevExpress.Utils.PointFloat(653.0!, 326.3333!)
        Me.lblincome.Name = "lblincome"
        Me.lblincome.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lblincome.SizeF = New System.Drawing.SizeF(156.0!, 16.0!)
        '
        'XrLabel31
        '
        Me.XrLabel31.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel31.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel31.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(9.999949!, 326.3333!)
        Me.XrLabel31.Name = "XrLabel31"
        Me.XrLabel31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel31.SizeF = New System.Drawing.SizeF(62.5!, 16.0!)
        Me.XrLabel31.StylePriority.UseBackColor = False
        Me.XrLabel31.StylePriority.UseBorderColor = False
        Me.XrLabel31.StylePriority.UseFont = False
        Me.XrLabel31.StylePriority.UseTextAlignment = False
        Me.XrLabel31.Text = "Education"
        Me.XrLabel31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel32
        '
        Me.XrLabel32.BackColor = System.Drawing.Color.Transparent
        Me.XrLabel32.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.XrLabel32.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel32.LocationFloat = New DevExpress.Utils.PointFloat(581.5001!, 326.3333!)
    End Sub

End Class
