' Builds a "Next of Kin's Details" panel inside the supplied layout control. A bold group box is
' added to that control and holds its own nested layout control, and each editor is created,
' configured and appended to that inner layout in turn, so the on-screen field order follows the
' order of the code. Most fields are lookup editors whose choices come from SQL text returned by
' helper functions and run through oDBEngine.GetDataTable with the form's shared connection
' values. Every query runs synchronously while the panel is built, so the database must be
' reachable before this method is called. The remaining fields are plain text editors and one
' masked date editor.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' mainTable is used only to name editors: "t_" is stripped and a prefix added, so "t_kin"
    ''' gives "lekin" for each lookup and "te_kin" for each text or date editor. Editors of one kind
    ''' therefore share a name, and code that needs a particular editor must hold a reference to it,
    ''' as is done for leaccountholdertype.
    ''' </summary>
    Private Sub BuildLayout37(ByVal layOut_Renamed As DevExpress.XtraLayout.LayoutControl, ByVal mainTable As String)

        ' Each lookup overwrites mainsql just before its GetDataTable call, so its value only
        ' matters between those two steps.
        Dim mainsql As String = ""
        ' subsql is never assigned here, so every GetDataTable call receives the same empty value.
        Dim subsql As String = ""

        Dim oGroup As New GroupControl With {.Text = "Next of Kin's Details", .Dock = DockStyle.Bottom, .Font = New System.Drawing.Font("Tahoma", 7.8F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), .Height = 800, .Width = 400, .Location = New System.Drawing.Point(1201, 0)}
        layOut_Renamed.Controls.Add(oGroup)
        ' The inner layout fills the group, and each AddItem below places its editor after the
        ' previous one.
        Dim GLayoutControl As New DevExpress.XtraLayout.LayoutControl With {.Dock = DockStyle.Fill}
        oGroup.Controls.Add(GLayoutControl)

        ' The layout control positions the editor once it is added, so this Location and the Size
        ' below do not decide where it finally appears.
        Dim leaccounttype As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        leaccounttype.Location = New System.Drawing.Point(0, 0)
        With leaccounttype
            .Properties.NullText = ""
            .Size = New Point(89, 33)
            ' A newly created editor has no DataSource, so this block runs once for it. The same
            ' guard pattern wraps most lookups below.
            If .Properties.DataSource Is Nothing Then
                ' The numeric argument picks which list the helper returns; its meaning is decided
                ' inside getAccounttype, and the editors below pass 3, 4 and 5 to get different
                ' lists.
                mainsql = getAccounttype(companycode, 3, constr)
                ' DefaultView binds a DataView of the fetched table, so the popup shows the rows
                ' in the order the query returns them.
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Account Type"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Account Type"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' Column 0 is CODE. Hiding it leaves only the description in the popup, while CODE
                ' is still the ValueMember and so becomes the EditValue.
                .Properties.Columns(0).Visible = False
            End If
        End With
        Dim NextKinAccountTypeItem = GLayoutControl.AddItem("Next Kin Account Type", leaccounttype)
        ' Unlike the other editors, this one is kept in a form field, so other members of the form
        ' can read its selection after the panel is built.
        Me.leaccountholdertype = New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leaccountholdertype
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                mainsql = getAccounttype(companycode, 4, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        Dim AccountHolderTypeItem = GLayoutControl.AddItem("Account Holder Type", leaccountholdertype)
        Dim leTitle As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leTitle
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                mainsql = getAccounttype(companycode, 5, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        GLayoutControl.AddItem("Title", leTitle)
        ' This is a plain text editor with no mask or length limit set here.
        Dim txt_name As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        Dim TitleNameItem = GLayoutControl.AddItem("First Name", txt_name)
        Dim lecountry2nd As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With lecountry2nd
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                mainsql = getCountryLookup(companycode, 9, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                ' Pressing Space closes an open popup. With HideTextEditor set below, typing
                ' cannot enter free text, so a value can come only from the list.
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
                .Properties.Columns.Add(New LookUpColumnInfo("NAME", 20, "Country"))
                .Properties.DisplayMember = "NAME"
                .Properties.ValueMember = "ID"
                ' The column is hidden by name here rather than by index. ID is the first column,
                ' so the effect matches the index-0 pattern used elsewhere.
                .Properties.Columns("ID").Visible = False
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        End With
        Dim SocityCodeitem = GLayoutControl.AddItem("Nationality", lecountry2nd)
        Dim leidentificationtypeflag As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leidentificationtypeflag
            .Properties.NullText = ""
            ' There is no DataSource guard here. Because the editor is new, the result is the same
            ' as the guarded form, and the country query runs once more for this editor.
            mainsql = getCountryLookup(companycode, 9, constr)
            .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
            .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
            .Properties.Columns.Add(New LookUpColumnInfo("NAME", 20, "Country"))
            .Properties.DisplayMember = "NAME"
            .Properties.ValueMember = "ID"
            .Properties.Columns("ID").Visible = False
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        Dim Nationalityitem = GLayoutControl.AddItem("Nationality", leidentificationtypeflag)
        Dim leaddresstypeflag As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        ' Both address type editors are created before either is filled. Each later runs the same
        ' getAddresstype query on its own, which costs two separate round trips for identical
        ' lists.
        Dim leaddresstypeflag2 As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        leaddresstypeflag.Properties.NullText = ""
        leaddresstypeflag2.Properties.NullText = ""
        With leaddresstypeflag
            If .Properties.DataSource Is Nothing Then
                mainsql = getAddresstype(companycode, 1, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        GLayoutControl.AddItem("Address Type", leaddresstypeflag)
        With leaddresstypeflag2
            If .Properties.DataSource Is Nothing Then
                mainsql = getAddresstype(companycode, 1, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        GLayoutControl.AddItem("Address Type Number", leaddresstypeflag2)
        Dim leaddtype As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leaddtype
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                ' The identification type list follows the same CODE/DESCRIPTION layout, so the
                ' hidden column and value member need no change.
                mainsql = getIdentificationType(companycode, 1, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        GLayoutControl.AddItem("Identification Type", leaddtype)
        ' The ID number is free text; nothing here ties its format to the identification type
        ' chosen above.
        Dim txt_idisnum As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        GLayoutControl.AddItem("Identification Num 1", txt_idisnum)

        Dim lecountry3rd As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With lecountry3rd
            .Properties.NullText = ""
            ' This is the third separate fetch of the same country list; each editor gets its own
            ' DataView rather than sharing one.
            mainsql = getCountryLookup(companycode, 9, constr)
            .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
            .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New LookUpColumnInfo("ID", 20, "ID"))
            .Properties.Columns.Add(New LookUpColumnInfo("NAME", 20, "Country"))
            .Properties.DisplayMember = "NAME"
            .Properties.ValueMember = "ID"
            .Properties.Columns("ID").Visible = False
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        Dim Country3Item = GLayoutControl.AddItem("Resident Country", lecountry3rd)
        Dim leRisk As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leRisk
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                ' The risk rating list uses the same CODE/DESCRIPTION shape, so EditValue is the
                ' CODE of the chosen row.
                mainsql = getriskcatcode(companycode, 1, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "CODE"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        Dim RiskRatingitem = GLayoutControl.AddItem("Risk Rating", leRisk)
        ' Passport year and month are plain text editors with no mask, so nothing here checks the
        ' YYYY or MM format named in the captions.
        Dim texpasportheaderyear As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        Dim PassportYearitem = GLayoutControl.AddItem("PassPort Validity (YYYY)", texpasportheaderyear)
        Dim texpasportheaderMonth As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        Dim PassportMonthitem = GLayoutControl.AddItem("PassPort Validity (MM)", texpasportheaderMonth)
        ' The date editor takes the "te_" prefix used by text editors, so name prefixes alone
        ' cannot tell it apart from them.
        Dim deLic As New DateEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        ' Clearing Text makes the editor start blank instead of showing a date.
        deLic.Text = ""
        ' With this mask, 5 March 2001 appears as "05/03/2001". UseMaskAsDisplayFormat keeps that
        ' same format when the editor is not focused.
        deLic.Properties.Mask.EditMask = "dd/MM/yyyy"
        deLic.Properties.Mask.UseMaskAsDisplayFormat = True
        ' DateTimeAdvancingCaret moves the caret to the next part once a part is complete: typing
        ' "05" jumps to the month, and "03" then jumps to the year.
        deLic.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Dim DOBitem = GLayoutControl.AddItem("Date Of Birth", deLic)
        Dim txtFullName As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        Dim PassportNoitem = GLayoutControl.AddItem("Placeholder", txtFullName)
        Dim txtlongitude As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        Dim BirthNumitem = GLayoutControl.AddItem("Birth Reg Number", txtlongitude)
        Dim leCountry As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leCountry
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                ' This list keys on ID instead of CODE, so the ValueMember and the hidden first
                ' column both refer to ID.
                mainsql = getFatherspouseflag(companycode, 1, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                .Properties.Columns.Add(New LookUpColumnInfo("ID", 10, "Code"))
                .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                .Properties.ValueMember = "ID"
                .Properties.DisplayMember = "DESCRIPTION"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.Columns(0).Visible = False
            End If
        End With
        Dim Countryitem = GLayoutControl.AddItem("Country", leCountry)
        Dim leSalutation2 As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With leSalutation2
            .Properties.NullText = ""
            If .Properties.DataSource Is Nothing Then
                mainsql = getFatherspouseflag(companycode, 2, constr)
                .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
                ' The single NAME column is both display and value member, so EditValue is the
                ' shown text itself, and no hidden column is needed.
                .Properties.Columns.Add(New LookUpColumnInfo("NAME", 10, "Salutation"))
                .Properties.DisplayMember = "NAME"
                .Properties.ValueMember = "NAME"
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
            End If
        End With
        Dim Salutationitem = GLayoutControl.AddItem("Salutation", leSalutation2)
        Dim txt_otheridentificationtye As New TextEdit With {.Name = String.Format("te_{0}", mainTable.Replace("t_", ""))}
        GLayoutControl.AddItem("ID Number", txt_otheridentificationtye)
        Dim lepostcode As New LookUpEdit With {.Name = String.Format("le{0}", mainTable.Replace("t_", ""))}
        With lepostcode
            .Properties.NullText = ""
            ' The argument 3 selects the list inside getPanexempted. Unlike most lookups here,
            ' this one runs without a DataSource guard.
            mainsql = getPanexempted(companycode, 3, constr)
            .Properties.DataSource = oDBEngine.GetDataTable(mainsql, dbuser, dbpassword, dbnames(0), subsql, constr).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            ' ShowDropDown.Never stops a click on the edit box from opening the popup. The
            ' drop-down button still opens it, and with HideTextEditor set the user cannot type a
            ' value.
            .Properties.ShowDropDown = ShowDropDown.Never
            .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "Code"))
            .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, "Description"))
            .Properties.DisplayMember = "DESCRIPTION"
            .Properties.ValueMember = "CODE"
            ' Hiding CODE by name leaves only the description visible, while CODE stays the stored
            ' value.
            .Properties.Columns("CODE").Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        ' This is the last item, so it appears at the bottom of the inner layout. The layout item
        ' variables are not used after they are created, and the method returns without storing
        ' them.
        Dim KnowBeneficialOwneritem = GLayoutControl.AddItem("Would you like to provide details on beneficial Owner?", lepostcode)

    End Sub

End Class
