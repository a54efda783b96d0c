Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        lebranchcmsuti.Properties.Appearance.Options.UseFont = True
        lebranchcmsuti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        lebranchcmsuti.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        lebranchcmsuti.Properties.NullText = ""
        lebranchcmsuti.Size = New System.Drawing.Size(165, 20)
        lebranchcmsuti.StyleController = Me.LayoutControl1
        lebranchcmsuti.TabIndex = 23
        '
        'lebranchcmsciti
        '
        lebranchcmsciti.Enabled = False
        lebranchcmsciti.Location = New System.Drawing.Point(253, 422)
        lebranchcmsciti.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        lebranchcmsciti.MenuManager = Me.brMainMenu
        lebranchcmsciti.Name = "lebranchcmsciti"
        lebranchcmsciti.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lebranchcmsciti.Properties.Appearance.Options.UseFont = True
        lebranchcmsciti.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        lebranchcmsciti.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        lebranchcmsciti.Properties.NullText = ""
        lebranchcmsciti.Size = New System.Drawing.Size(155, 20)
        lebranchcmsciti.StyleController = Me.LayoutControl1
        lebranchcmsciti.TabIndex = 20
        '
        'lebranchcmshdfc
        '
        lebranchcmshdfc.Enabled = False
        lebranchcmshdfc.Location = New System.Drawing.Point(452, 422)
        lebranchcmshdfc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        lebranchcmshdfc.MenuManager = Me.brMainMenu
        lebranchcmshdfc.Name = "lebranchcmshdfc"
        lebranchcmshdfc.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lebranchcmshdfc.Properties.Appearance.Options.UseFont = True
        lebranchcmshdfc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        lebranchcmshdfc.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        lebranchcmshdfc.Properties.NullText = ""
        lebranchcmshdfc.Size = New System.Drawing.Size(147, 20)
        lebranchcmshdfc.StyleController = Me.LayoutControl1
        lebranchcmshdfc.TabIndex = 21
        '
        'lebranchtype
        '
        lebranchtype.Enabled = False
        lebranchtype.Location = New System.Drawing.Point(486, 103)
        lebranchtype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        lebranchtype.MenuManager = Me.brMainMenu
        lebranchtype.Name = "lebranchtype"
        lebranchtype.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lebranchtype.Properties.Appearance.Options.UseFont = True
        lebranchtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        lebranchtype.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        lebranchtype.Properties.NullText = ""
        lebranchtype.Size = New System.Drawing.Size(307, 20)
        lebranchtype.StyleController = Me.LayoutControl1
        lebranchtype.TabIndex = 5
        '
        'lebranchcmsidbi
        '
        lebranchcmsidbi.Enabled = False
        lebranchcmsidbi.Location = New System.Drawing.Point(635, 422)
        lebranchcmsidbi.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        lebranchcmsidbi.MenuManager = Me.brMainMenu
        lebranchcmsidbi.Name = "lebranchcmsidbi"
        lebranchcmsidbi.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lebranchcmsidbi.Properties.Appearance.Options.UseFont = True
        lebranchcmsidbi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        lebranchcmsidbi.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        lebranchcmsidbi.Properties.NullText = ""
        lebranchcmsidbi.Size = New System.Drawing.Size(158, 20)
        lebranchcmsidbi.StyleController = Me.LayoutControl1
        lebranchcmsidbi.TabIndex = 22
        '
        'lblbranchstatusactive
        '
        lblbranchstatusactive.Location = New System.Drawing.Point(644, 175)
        lblbranchstatusactive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        lblbranchstatusactive.Name = "lblbranchstatusactive"
        lblbranchstatusactive.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        lblbranchstatusactive.Size = New System.Drawing.Size(33, 16)
        lblbranchstatusactive.StyleController = Me.LayoutControl1
        lblbranchstatusactive.TabIndex = 15
        lblbranchstatusactive.Text = " Active"
        '
        'leregionalcode
        '
        leregionalcode.Enabled = False
        leregionalcode.Location = New System.Drawing.Point(486, 127)
        leregionalcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        leregionalcode.MenuManager = Me.brMainMenu
        leregionalcode.Name = "leregionalcode"
        leregionalcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        leregionalcode.Properties.Appearance.Options.UseFont = True
        leregionalcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        leregionalcode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        leregionalcode.Properties.NullText = ""
        leregionalcode.Size = New System.Drawing.Size(111, 20)
        leregionalcode.StyleController = Me.LayoutControl1
        leregionalcode.TabIndex = 7
        '
        'ctxtbranchaddress3
        '
        ctxtbranchaddress3.Enabled = False
        ctxtbranchaddress3.Location = New System.Drawing.Point(119, 247)
        ctxtbranchaddress3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchaddress3.MenuManager = Me.brMainMenu
        ctxtbranchaddress3.Name = "ctxtbranchaddress3"
        ctxtbranchaddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchaddress3.Properties.Appearance.Options.UseFont = True
        ctxtbranchaddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtbranchaddress3.Properties.MaxLength = 45
        ctxtbranchaddress3.Properties.Tag = "!@#$%^&*()+\~<>?':;={}[]" & ChrW(34)
        ctxtbranchaddress3.Size = New System.Drawing.Size(263, 20)
        ctxtbranchaddress3.StyleController = Me.LayoutControl1
        ctxtbranchaddress3.TabIndex = 17
        '
        'ctxtbranchaddress2
        '
        ctxtbranchaddress2.Enabled = False
        ctxtbranchaddress2.Location = New System.Drawing.Point(119, 223)
        ctxtbranchaddress2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchaddress2.MenuManager = Me.brMainMenu
        ctxtbranchaddress2.Name = "ctxtbranchaddress2"
        ctxtbranchaddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchaddress2.Properties.Appearance.Options.UseFont = True
        ctxtbranchaddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtbranchaddress2.Properties.MaxLength = 45
        ctxtbranchaddress2.Properties.Tag = "!@#$%^&*()+\~<>?':;={}[]" & ChrW(34)
        ctxtbranchaddress2.Size = New System.Drawing.Size(263, 20)
        ctxtbranchaddress2.StyleController = Me.LayoutControl1
        ctxtbranchaddress2.TabIndex = 15
        '
        'ctxtbranchaddress1
        '
        ctxtbranchaddress1.Enabled = False
        ctxtbranchaddress1.Location = New System.Drawing.Point(119, 199)
        ctxtbranchaddress1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchaddress1.MenuManager = Me.brMainMenu
        ctxtbranchaddress1.Name = "ctxtbranchaddress1"
        ctxtbranchaddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchaddress1.Properties.Appearance.Options.UseFont = True
        ctxtbranchaddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtbranchaddress1.Properties.MaxLength = 45
        ctxtbranchaddress1.Properties.Tag = "!@#$%^&*()+\~<>?':;={}[]" & ChrW(34)
        ctxtbranchaddress1.Size = New System.Drawing.Size(263, 20)
        ctxtbranchaddress1.StyleController = Me.LayoutControl1
        ctxtbranchaddress1.TabIndex = 12
        '
        'ctxtmobileno
        '
        ctxtmobileno.EditValue = ""
        ctxtmobileno.Enabled = False
        ctxtmobileno.Location = New System.Drawing.Point(694, 151)
        ctxtmobileno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtmobileno.MenuManager = Me.brMainMenu
        ctxtmobileno.Name = "ctxtmobileno"
        ctxtmobileno.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtmobileno.Properties.Appearance.Options.UseFont = True
        ctxtmobileno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtmobileno.Properties.MaxLength = 10
        ctxtmobileno.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,={}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ" & ChrW(34)
        ctxtmobileno.Size = New System.Drawing.Size(99, 20)
        ctxtmobileno.StyleController = Me.LayoutControl1
        ctxtmobileno.TabIndex = 11
        '
        'ctxttelephoneno
        '
        ctxttelephoneno.Enabled = False
        ctxttelephoneno.Location = New System.Drawing.Point(119, 175)
        ctxttelephoneno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxttelephoneno.MenuManager = Me.brMainMenu
        ctxttelephoneno.Name = "ctxttelephoneno"
        ctxttelephoneno.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxttelephoneno.Properties.Appearance.Options.UseFont = True
        ctxttelephoneno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxttelephoneno.Properties.MaxLength = 60
        ctxttelephoneno.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,={}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ" & ChrW(34)
        ctxttelephoneno.Size = New System.Drawing.Size(263, 20)
        ctxttelephoneno.StyleController = Me.LayoutControl1
        ctxttelephoneno.TabIndex = 10
        '
        'ctxtipaddress
        '
        ctxtipaddress.Enabled = False
        ctxtipaddress.Location = New System.Drawing.Point(119, 103)
        ctxtipaddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtipaddress.MenuManager = Me.brMainMenu
        ctxtipaddress.Name = "ctxtipaddress"
        ctxtipaddress.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtipaddress.Properties.Appearance.Options.UseFont = True
        ctxtipaddress.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtipaddress.Properties.MaxLength = 15
        ctxtipaddress.Properties.Tag = "!@#$%^&*()+~=<>?':;{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ" & ChrW(34)
        ctxtipaddress.Size = New System.Drawing.Size(262, 20)
        ctxtipaddress.StyleController = Me.LayoutControl1
        ctxtipaddress.TabIndex = 4
        '
        'ctxtctclbranch
        '
        ctxtctclbranch.Enabled = False
        ctxtctclbranch.Location = New System.Drawing.Point(119, 127)
        ctxtctclbranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtctclbranch.MenuManager = Me.brMainMenu
        ctxtctclbranch.Name = "ctxtctclbranch"
        ctxtctclbranch.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtctclbranch.Properties.Appearance.Options.UseFont = True
        ctxtctclbranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtctclbranch.Properties.MaxLength = 6
        ctxtctclbranch.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,{}[]=" & ChrW(34)
        ctxtctclbranch.Size = New System.Drawing.Size(262, 20)
        ctxtctclbranch.StyleController = Me.LayoutControl1
        ctxtctclbranch.TabIndex = 6
        '
        'ctxtctcldealercode
        '
        ctxtctcldealercode.Enabled = False
        ctxtctcldealercode.Location = New System.Drawing.Point(485, 175)
        ctxtctcldealercode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtctcldealercode.MenuManager = Me.brMainMenu
        ctxtctcldealercode.Name = "ctxtctcldealercode"
        ctxtctcldealercode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtctcldealercode.Properties.Appearance.Options.UseFont = True
        ctxtctcldealercode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtctcldealercode.Properties.MaxLength = 10
        ctxtctcldealercode.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,{}[]" & ChrW(34)
        ctxtctcldealercode.Size = New System.Drawing.Size(155, 20)
        ctxtctcldealercode.StyleController = Me.LayoutControl1
        ctxtctcldealercode.TabIndex = 13
        '
        'ctxtftpdiretory
        '
        ctxtftpdiretory.Enabled = False
        ctxtftpdiretory.Location = New System.Drawing.Point(485, 223)
        ctxtftpdiretory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtftpdiretory.MenuManager = Me.brMainMenu
        ctxtftpdiretory.Name = "ctxtftpdiretory"
        ctxtftpdiretory.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtftpdiretory.Properties.Appearance.Options.UseFont = True
        ctxtftpdiretory.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtftpdiretory.Properties.MaxLength = 40
        ctxtftpdiretory.Properties.Tag = "!@#$%^&*()+\.~<>?':;,{}[]" & ChrW(34)
        ctxtftpdiretory.Size = New System.Drawing.Size(308, 20)
        ctxtftpdiretory.StyleController = Me.LayoutControl1
        ctxtftpdiretory.TabIndex = 18
        '
        'ctxtbranchcontactperson
        '
        ctxtbranchcontactperson.Enabled = False
        ctxtbranchcontactperson.Location = New System.Drawing.Point(486, 199)
        ctxtbranchcontactperson.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchcontactperson.MenuManager = Me.brMainMenu
        ctxtbranchcontactperson.Name = "ctxtbranchcontactperson"
        ctxtbranchcontactperson.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchcontactperson.Properties.Appearance.Options.UseFont = True
        ctxtbranchcontactperson.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtbranchcontactperson.Properties.MaxLength = 30
        ctxtbranchcontactperson.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,{}[]" & ChrW(34) & "1234567890"
        ctxtbranchcontactperson.Size = New System.Drawing.Size(307, 20)
        ctxtbranchcontactperson.StyleController = Me.LayoutControl1
        ctxtbranchcontactperson.TabIndex = 16
        '
        'ctxtbranchemailaddress
        '
        ctxtbranchemailaddress.Enabled = False
        ctxtbranchemailaddress.Location = New System.Drawing.Point(119, 79)
        ctxtbranchemailaddress.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchemailaddress.MenuManager = Me.brMainMenu
        ctxtbranchemailaddress.Name = "ctxtbranchemailaddress"
        ctxtbranchemailaddress.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchemailaddress.Properties.Appearance.Options.UseFont = True
        ctxtbranchemailaddress.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        ctxtbranchemailaddress.Properties.MaxLength = 250
        ctxtbranchemailaddress.Properties.Tag = "!#$%^&*()+~`<>?/':;,{}[]""|-="
        ctxtbranchemailaddress.Size = New System.Drawing.Size(403, 20)
        ctxtbranchemailaddress.StyleController = Me.LayoutControl1
        ctxtbranchemailaddress.TabIndex = 3
        '
        'chkbranchstatusactive
        '
        chkbranchstatusactive.Enabled = False
        chkbranchstatusactive.Location = New System.Drawing.Point(681, 175)
        chkbranchstatusactive.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        chkbranchstatusactive.MenuManager = Me.brMainMenu
        chkbranchstatusactive.Name = "chkbranchstatusactive"
        chkbranchstatusactive.Properties.Caption = ""
        chkbranchstatusactive.Size = New System.Drawing.Size(112, 19)
        chkbranchstatusactive.StyleController = Me.LayoutControl1
        chkbranchstatusactive.TabIndex = 14
        '
        'ctxtbranchname
        '
        ctxtbranchname.Enabled = False
        ctxtbranchname.Location = New System.Drawing.Point(119, 55)
        ctxtbranchname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchname.MenuManager = Me.brMainMenu
        ctxtbranchname.Name = "ctxtbranchname"
        ctxtbranchname.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchname.Properties.Appearance.Options.UseFont = True
        ctxtbranchname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtbranchname.Properties.MaxLength = 20
        ctxtbranchname.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,{}[]" & ChrW(34) & "1234567890"
        ctxtbranchname.Size = New System.Drawing.Size(403, 20)
        ctxtbranchname.StyleController = Me.LayoutControl1
        ctxtbranchname.TabIndex = 2
        '
        'ctxtbranchcode
        '
        ctxtbranchcode.Enabled = False
        ctxtbranchcode.EnterMoveNextControl = True
        ctxtbranchcode.Location = New System.Drawing.Point(119, 31)
        ctxtbranchcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        ctxtbranchcode.MenuManager = Me.brMainMenu
        ctxtbranchcode.Name = "ctxtbranchcode"
        ctxtbranchcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ctxtbranchcode.Properties.Appearance.Options.UseFont = True
        ctxtbranchcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        ctxtbranchcode.Properties.MaxLength = 4
        ctxtbranchcode.Properties.Tag = "!@#$%^&*()+\/.~<>?':;,{}[]" & ChrW(34)
        ctxtbranchcode.Size = New System.Drawing.Size(160, 20)
        ctxtbranchcode.StyleController = Me.LayoutControl1
        ctxtbranchcode.TabIndex = 0
        '
        'chkdefaultbranch
        '
        chkdefaultbranch.Enabled = False
        chkdefaultbranch.Location = New System.Drawing.Point(407, 31)
        chkdefaultbranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        chkdefaultbranch.MenuManager = Me.brMainMenu
        chkdefaultbranch.Name = "chkdefaultbranch"
        chkdefaultbranch.Properties.Caption = ""
        chkdefaultbranch.Size = New System.Drawing.Size(115, 19)
        chkdefaultbranch.StyleController = Me.LayoutControl1
        chkdefaultbranch.TabIndex = 1
        '
        'lbldefaultbranch
        '
        lbldefaultbranch.Location = New System.Drawing.Point(283, 31)
        lbldefaultbranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        lbldefaultbranch.Name = "lbldefaultbranch"
        lbldefaultbranch.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        lbldefaultbranch.Size = New System.Drawing.Size(120, 16)
        lbldefaultbranch.StyleController = Me.LayoutControl1
        lbldefaultbranch.TabIndex = 29
        lbldefaultbranch.Text = "  Default Branch / H.O. "
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {grpldbranchdetails, grpldbarnchcmslocation, grpldbranchauthorisedsign, Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(805, 624)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'grpldbranchdetails
        '
        grpldbranchdetails.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpldbranchdetails.AppearanceGroup.Options.UseFont = True
        grpldbranchdetails.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        grpldbranchdetails.AppearanceItemCaption.Options.UseFont = True
        grpldbranchdetails.CustomizationFormText = "LayoutControlGroup2"
        grpldbranchdetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lblbranchname, lblbranchcode, lblbranchemailaddress, lbltelephoneno, lblbranchaddress1, lblbranchaddress3, lblbranchaddress2, lblctclbranch, lblbranchopendate, lblbranchclosedate, lblipaddress, lblftpdiretory, lblbranchtype, lblregionalcode, LayoutControlItem3, LayoutControlItem4, LayoutControlItem30, lblctcldealercode, lblmobileno, lblbranchcontactperson, LayoutControlItem27, LayoutControlItem26, LayoutControlItem7, LayoutControlItem5, LayoutControlItem10, LayoutControlItem11, LayoutControlItem12, LayoutControlItem13, LayoutControlItem16, LayoutControlItem17, LayoutControlItem6, LayoutControlItem2, LayoutControlItem18, LayoutControlItem8, LayoutControlItem19, LayoutControlItem20, LayoutControlItem21, LayoutControlItem23, LayoutControlItem22, LayoutControlItem24, LayoutControlItem25})
        grpldbranchdetails.Location = New System.Drawing.Point(0, 0)
        grpldbranchdetails.Name = "grpldbranchdetails"
        grpldbranchdetails.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        grpldbranchdetails.Size = New System.Drawing.Size(795, 391)
        grpldbranchdetails.Text = "Branch Details"
        '
        'lblbranchname
        '
        lblbranchname.Control = Me.ctxtbranchname
        lblbranchname.CustomizationFormText = "Branch Name"
        lblbranchname.Location = New System.Drawing.Point(0, 24)
        lblbranchname.Name = "lblbranchname"
        lblbranchname.Size = New System.Drawing.Size(514, 24)
        lblbranchname.Text = "  Branch Name"
        lblbranchname.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchcode
        '
        lblbranchcode.Control = Me.ctxtbranchcode
        lblbranchcode.CustomizationFormText = "Branch Code"
        lblbranchcode.Location = New System.Drawing.Point(0, 0)
        lblbranchcode.Name = "lblbranchcode"
        lblbranchcode.Size = New System.Drawing.Size(271, 24)
        lblbranchcode.Text = "  Branch/H.O."
        lblbranchcode.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchemailaddress
        '
        lblbranchemailaddress.Control = Me.ctxtbranchemailaddress
        lblbranchemailaddress.CustomizationFormText = "Email Address"
        lblbranchemailaddress.Location = New System.Drawing.Point(0, 48)
        lblbranchemailaddress.Name = "lblbranchemailaddress"
        lblbranchemailaddress.Size = New System.Drawing.Size(514, 24)
        lblbranchemailaddress.Text = "  Email Address"
        lblbranchemailaddress.TextSize = New System.Drawing.Size(104, 14)
        '
        'lbltelephoneno
        '
        lbltelephoneno.Control = Me.ctxttelephoneno
        lbltelephoneno.CustomizationFormText = "Telephone No."
        lbltelephoneno.Location = New System.Drawing.Point(0, 144)
        lbltelephoneno.Name = "lbltelephoneno"
        lbltelephoneno.Size = New System.Drawing.Size(374, 24)
        lbltelephoneno.Text = "  Telephone No."
        lbltelephoneno.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchaddress1
        '
        lblbranchaddress1.Control = Me.ctxtbranchaddress1
        lblbranchaddress1.CustomizationFormText = "Address1"
        lblbranchaddress1.Location = New System.Drawing.Point(0, 168)
        lblbranchaddress1.Name = "lblbranchaddress1"
        lblbranchaddress1.Size = New System.Drawing.Size(374, 24)
        lblbranchaddress1.Text = "  Address1"
        lblbranchaddress1.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchaddress3
        '
        lblbranchaddress3.Control = Me.ctxtbranchaddress3
        lblbranchaddress3.CustomizationFormText = "Address3"
        lblbranchaddress3.Location = New System.Drawing.Point(0, 216)
        lblbranchaddress3.Name = "lblbranchaddress3"
        lblbranchaddress3.Size = New System.Drawing.Size(374, 24)
        lblbranchaddress3.Text = "  Address3"
        lblbranchaddress3.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchaddress2
        '
        lblbranchaddress2.Control = Me.ctxtbranchaddress2
        lblbranchaddress2.CustomizationFormText = "Address2"
        lblbranchaddress2.Location = New System.Drawing.Point(0, 192)
        lblbranchaddress2.Name = "lblbranchaddress2"
        lblbranchaddress2.Size = New System.Drawing.Size(374, 24)
        lblbranchaddress2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        lblbranchaddress2.Text = "  Address2"
        lblbranchaddress2.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblctclbranch
        '
        lblctclbranch.Control = Me.ctxtctclbranch
        lblctclbranch.CustomizationFormText = "CTCL Branch"
        lblctclbranch.Location = New System.Drawing.Point(0, 96)
        lblctclbranch.Name = "lblctclbranch"
        lblctclbranch.Size = New System.Drawing.Size(373, 24)
        lblctclbranch.Text = "  CTCL Branch"
        lblctclbranch.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchopendate
        '
        lblbranchopendate.Control = Me.ddpbranchopendate
        lblbranchopendate.CustomizationFormText = "Open Date"
        lblbranchopendate.Location = New System.Drawing.Point(0, 120)
        lblbranchopendate.Name = "lblbranchopendate"
        lblbranchopendate.Size = New System.Drawing.Size(373, 24)
        lblbranchopendate.Text = "  Open Date"
        lblbranchopendate.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblbranchclosedate
        '
        lblbranchclosedate.Control = Me.ddpbranchclosedate
        lblbranchclosedate.CustomizationFormText = "Close Date"
        lblbranchclosedate.Location = New System.Drawing.Point(373, 120)
        lblbranchclosedate.Name = "lblbranchclosedate"
        lblbranchclosedate.Size = New System.Drawing.Size(259, 24)
        lblbranchclosedate.Text = "  Close Date           "
        lblbranchclosedate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        lblbranchclosedate.TextSize = New System.Drawing.Size(93, 14)
        lblbranchclosedate.TextToControlDistance = 8
        '
        'lblipaddress
        '
        lblipaddress.Control = Me.ctxtipaddress
        lblipaddress.CustomizationFormText = "IP Address"
        lblipaddress.Location = New System.Drawing.Point(0, 72)
        lblipaddress.Name = "lblipaddress"
        lblipaddress.Size = New System.Drawing.Size(373, 24)
        lblipaddress.Text = "  IP Address"
        lblipaddress.TextSize = New System.Drawing.Size(104, 14)
        '
        'lblftpdiretory
        '
        lblftpdiretory.Control = Me.ctxtftpdiretory
        lblftpdiretory.CustomizationFormText = "FTP Directory"
        lblftpdiretory.Location = New System.Drawing.Point(374, 192)
        lblftpdiretory.Name = "lblftpdiretory"
        lblftpdiretory.Size = New System.Drawing.Size(411, 24)
        lblftpdiretory.Text = "  FTP Directory       "
        lblftpdiretory.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        lblftpdiretory.TextSize = New System.Drawing.Size(94, 14)
        lblftpdiretory.TextToControlDistance = 5
        '
        'lblbranchtype
        '
        lblbranchtype.Control = Me.lebranchtype
        lblbranchtype.CustomizationFormText = "Branch Type"
        lblbranchtype.Location = New System.Drawing.Point(373, 72)
        lblbranchtype.Name = "lblbranchtype"
        lblbranchtype.Size = New System.Drawing.Size(412, 24)
        lblbranchtype.Text = "  Branch Type        "
        lblbranchtype.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        lblbranchtype.TextSize = New System.Drawing.Size(93, 14)
        lblbranchtype.TextToControlDistance = 8
        '
        'lblregionalcode
        '
        lblregionalcode.Control = Me.leregionalcode
        lblregionalcode.CustomizationFormText = "Regional Code"
        lblregionalcode.Location = New System.Drawing.Point(373, 96)
        lblregionalcode.Name = "lblregionalcode"
        lblregionalcode.Size = New System.Drawing.Size(216, 24)
        lblregionalcode.Text = "  Regional Code      "
        lblregionalcode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        lblregionalcode.TextSize = New System.Drawing.Size(95, 14)
        lblregionalcode.TextToControlDistance = 6
        '
        'LayoutControlItem3
        '
        LayoutControlItem3.Control = Me.lbldefaultbranch
        LayoutControlItem3.CustomizationFormText = "Default Branch"
        LayoutControlItem3.Location = New System.Drawing.Point(271, 0)
        LayoutControlItem3.Name = "LayoutControlItem3"
        LayoutControlItem3.Size = New System.Drawing.Size(124, 24)
        LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        LayoutControlItem4.Control = Me.chkdefaultbranch
        LayoutControlItem4.CustomizationFormText = "Default Branch Flag"
    End Sub

End Class
