' Builds an extra block of applicant-detail editors at run time and places it inside a layout
' control supplied by the caller. buildframe adds a titled group box to that control, puts a
' nested LayoutControl inside it, and then creates text boxes, lookup lists and a date editor one
' after another. Each editor is added as a layout item in the order it is created, so the order of
' the code is the order on screen. The lookups are filled by passing a masterlookup result,
' together with class-level fields such as strConnectionString, strApplicationCode,
' strChildControls and strValueMemberCombo, through PopulateLookupTable. Every editor name is
' built from a type prefix, entityname and a field description.
Imports DevExpress.XtraEditors.Controls

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Nothing is returned: all the new controls become reachable only through lcontrol's control
    ''' tree. So any later code that reads these editors must search by the generated Name strings,
    ''' not by the local variables below.
    ''' </summary>
    Private Sub buildframe(ByVal lcontrol As DevExpress.XtraLayout.LayoutControl, ByVal entityname As String)
        Dim currentDS As String = ""
        ' This single condition string is passed to every PopulateLookupTable call below, so all
        ' the lookups are filtered with the same value.
        Dim strCondition As String = App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription
        Dim grFrame As New DevExpress.XtraEditors.GroupControl
        grFrame.Text = App_FRAME_HEADER.FrameDetails.GetEnumDescription
        ' Because Dock is Top, WinForms places the group at the top edge and stretches it to the
        ' parent's width. The Width and Location set next therefore do not decide its final
        ' position or width; only Height 300 is kept.
        grFrame.Dock = DockStyle.Top
        grFrame.Height = 300
        grFrame.Width = 400
        grFrame.Location = New Point(0, 297)
        lcontrol.Controls.Add(grFrame)
        ' The nested layout control fills the group box, and every AddItem below stacks its editor
        ' inside it.
        Dim lcFrame As New DevExpress.XtraLayout.LayoutControl
        lcFrame.Dock = DockStyle.Fill
        grFrame.Controls.Add(lcFrame)
        ' These three variables are reused for each new editor. Each one is copied into its own
        ' typed local right after being created, so reassigning the shared variable later does not
        ' lose the earlier control.
        Dim objTextedit As DevExpress.XtraEditors.TextEdit
        Dim objLookup As DevExpress.XtraEditors.LookUpEdit
        Dim objDateEdit As DevExpress.XtraEditors.DateEdit

        Dim TxtFullname As DevExpress.XtraEditors.TextEdit
        Dim lkAnnualincome As DevExpress.XtraEditors.LookUpEdit
        Dim deDateofBirth As DevExpress.XtraEditors.DateEdit
        Dim lkMarital As DevExpress.XtraEditors.LookUpEdit
        Dim lkPoliticalConn As DevExpress.XtraEditors.LookUpEdit
        Dim lkADocSubProof As DevExpress.XtraEditors.LookUpEdit
        Dim lkPurposeofRel As DevExpress.XtraEditors.LookUpEdit
        Dim TxtLoanAmount As DevExpress.XtraEditors.TextEdit
        Dim txtInterestRate As DevExpress.XtraEditors.TextEdit
        Dim TxtTermMonths As DevExpress.XtraEditors.TextEdit
        objTextedit = New DevExpress.XtraEditors.TextEdit()
        ' The {0} slot takes entityname with each occurrence of one description string replaced by
        ' another, and the field description is then added after it. For example, if entityname
        ' were "Main" and did not contain the replaced text, the name would be "txtMain" followed
        ' by the full-name description. The same pattern is used for every editor, so two frames
        ' built for the same entityname would produce duplicate names.
        objTextedit.Name = String.Format("txt{0}" & App_FLD_FULLNAME.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        TxtFullname = objTextedit

        ' The layout item caption is the same description used in the control name, so the caption
        ' and the name stay matched.
        lcFrame.AddItem(App_FLD_FULLNAME.FrameDetails.GetEnumDescription, TxtFullname)
        objLookup = New DevExpress.XtraEditors.LookUpEdit()
        objLookup.Name = String.Format("lk{0}" & App_FLD_ANNUAL_INCOME.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        lkAnnualincome = objLookup
        ' With an empty NullText, an unselected lookup shows as blank instead of the editor's
        ' default placeholder.
        lkAnnualincome.Properties.NullText = ""
        ' currentDS holds only the latest masterlookup result and is overwritten before each
        ' lookup. Each result is consumed at once by PopulateLookupTable in the With block that
        ' follows.
        currentDS = masterlookup.getAnnualincome(strConnectionString, 1, strApplicationCode)
        With lkAnnualincome
            ' The DefaultView of the returned table is bound, so the list shows that view's rows
            ' with its default sort and filter.
            .Properties.DataSource = PopulateLookupTable(currentDS, strChildControls, strValueMemberCombo, arrDisplayMemberCombo(0), strCondition, strApplicationCode).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            ' With ShowDropDown set to Never, typing or clicking in the text area does not open
            ' the list by itself. Together with the Space CloseUpKey and HideTextEditor, the user
            ' picks a value by auto-complete or by opening the popup on purpose.
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Two columns are declared, the description and the ID. The ID column is hidden a few
            ' lines below, so the popup lists only descriptions while EditValue holds the ID.
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_FLD_DATA_DESC.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_ID_FLD.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.DisplayMember = App_FLD_DATA_DESC.FrameDetails.GetEnumDescription
            .Properties.ValueMember = App_ID_FLD.FrameDetails.GetEnumDescription
            .Properties.Columns(App_ID_FLD.FrameDetails.GetEnumDescription).Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        lcFrame.AddItem(App_FLD_ANNUAL_INCOME.FrameDetails.GetEnumDescription, lkAnnualincome)
        objDateEdit = New DevExpress.XtraEditors.DateEdit()
        objDateEdit.Name = String.Format("de{0}" & App_FLD_DATE_OF_BIRTH.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        deDateofBirth = objDateEdit
        With deDateofBirth
            ' The backslashes make each '/' a literal character, so the separator stays '/'
            ' whatever the culture's date separator is.
            .Properties.Mask.EditMask = "yyyy\/MM\/dd"
            .Properties.Mask.UseMaskAsDisplayFormat = True
            .Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            .Properties.UseMaskAsDisplayFormat = True
            ' Clearing Text leaves the date empty at start, so no date is shown until the user
            ' enters one.
            .Text = ""
        End With
        Dim deDateofBirthItem = lcFrame.AddItem(App_FLD_DATE_OF_BIRTH.FrameDetails.GetEnumDescription, deDateofBirth)

        objLookup = New DevExpress.XtraEditors.LookUpEdit()
        objLookup.Name = String.Format("lk{0}" & App_FLD_MARITAL_STATUS.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        lkMarital = objLookup
        lkMarital.Properties.NullText = ""
        ' This master list is requested with 2 as its second argument, while annual income used 1.
        ' The values are passed through as they stand.
        currentDS = masterlookup.getMaritalstatus(strConnectionString, 2, strApplicationCode)

        With lkMarital
            .Properties.DataSource = PopulateLookupTable(currentDS, strChildControls, strValueMemberCombo, arrDisplayMemberCombo(0), strCondition, strApplicationCode).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Here the ID column is added before the name column, the reverse of the annual-income
            ' lookup. Since the ID column is hidden, this order does not change what the popup
            ' shows.
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_ID_FLD.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_STATUS_NAMEE.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.DisplayMember = App_STATUS_NAMEE.FrameDetails.GetEnumDescription
            .Properties.ValueMember = App_ID_FLD.FrameDetails.GetEnumDescription
            .Properties.Columns(App_ID_FLD.FrameDetails.GetEnumDescription).Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        Dim lkMaritalItem = lcFrame.AddItem(App_FLD_MARITAL_STATUS.FrameDetails.GetEnumDescription, lkMarital)

        objLookup = New DevExpress.XtraEditors.LookUpEdit()
        objLookup.Name = String.Format("lk{0}" & App_FLD_POLITICAL_STATUS.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        lkPoliticalConn = objLookup
        lkPoliticalConn.Properties.NullText = ""
        ' The setup below follows the marital-status lookup, apart from the data call and the
        ' display column.
        currentDS = masterlookup.getpoliticalconn(strConnectionString, 1, strApplicationCode)

        With lkPoliticalConn
            .Properties.DataSource = PopulateLookupTable(currentDS, strChildControls, strValueMemberCombo, arrDisplayMemberCombo(0), strCondition, strApplicationCode).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_ID_FLD.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_FLD_DATA_DESC.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.DisplayMember = App_FLD_DATA_DESC.FrameDetails.GetEnumDescription
            .Properties.ValueMember = App_ID_FLD.FrameDetails.GetEnumDescription
            .Properties.Columns(App_ID_FLD.FrameDetails.GetEnumDescription).Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        Dim lkPoliticalConnItem = lcFrame.AddItem(App_FLD_POLITICAL_STATUS.FrameDetails.GetEnumDescription, lkPoliticalConn)

        objLookup = New DevExpress.XtraEditors.LookUpEdit()
        objLookup.Name = String.Format("lk{0}" & App_FLD_ADDITIONALDOCS_PROOF.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        lkADocSubProof = objLookup
        lkADocSubProof.Properties.NullText = ""
        ' Same setup as the political lookup. Only the master list fetched here is different.
        currentDS = masterlookup.getadocsubmproof(strConnectionString, 1, strApplicationCode)

        With lkADocSubProof
            .Properties.DataSource = PopulateLookupTable(currentDS, strChildControls, strValueMemberCombo, arrDisplayMemberCombo(0), strCondition, strApplicationCode).DefaultView
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_ID_FLD.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_FLD_DATA_DESC.FrameDetails.GetEnumDescription, 20, ""))
            .Properties.DisplayMember = App_FLD_DATA_DESC.FrameDetails.GetEnumDescription
            .Properties.ValueMember = App_ID_FLD.FrameDetails.GetEnumDescription
            .Properties.Columns(App_ID_FLD.FrameDetails.GetEnumDescription).Visible = False
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
        End With
        lcFrame.AddItem(App_FLD_ADDITIONALDOCS_PROOF.FrameDetails.GetEnumDescription, lkADocSubProof)

        objLookup = New DevExpress.XtraEditors.LookUpEdit()
        objLookup.Name = String.Format("lk{0}" & App_FLD_PURPOSE_OF_RELATIONSHIP.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        lkPurposeofRel = objLookup
        lkPurposeofRel.Properties.NullText = ""
        ' This lookup is filled from getGender and set up differently from the ones above: it has
        ' one column, and ShowDropDown is left at the editor's default.
        currentDS = masterlookup.getGender(strConnectionString, 2, strApplicationCode)
        With lkPurposeofRel
            .Properties.DataSource = PopulateLookupTable(currentDS, strChildControls, strValueMemberCombo, arrDisplayMemberCombo(0), strCondition, strApplicationCode).DefaultView
            ' The single column binds to the gender field but uses the purpose-of-relationship
            ' description as its header caption.
            .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(App_GENDER.FrameDetails.GetEnumDescription, 10, App_FLD_PURPOSE_OF_RELATIONSHIP.FrameDetails.GetEnumDescription))
            .Properties.DisplayMember = App_GENDER.FrameDetails.GetEnumDescription
            ' DisplayMember and ValueMember are the same field, so EditValue is the shown text
            ' itself rather than a separate ID.
            .Properties.ValueMember = App_GENDER.FrameDetails.GetEnumDescription
            .Properties.ShowPopupShadow = False
            .Properties.SearchMode = SearchMode.AutoComplete
            .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        End With
        lcFrame.AddItem(App_FLD_PURPOSE_OF_RELATIONSHIP.FrameDetails.GetEnumDescription, lkPurposeofRel)

        ' The last three editors are plain TextEdits with no mask or numeric format set here, so
        ' any text is accepted until some other code checks it.
        objTextedit = New DevExpress.XtraEditors.TextEdit()
        objTextedit.Name = String.Format("txt{0}" & App_FLD_LOAN_AMOUNT.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        TxtLoanAmount = objTextedit
        lcFrame.AddItem(App_FLD_LOAN_AMOUNT.FrameDetails.GetEnumDescription, TxtLoanAmount)

        objTextedit = New DevExpress.XtraEditors.TextEdit()
        objTextedit.Name = String.Format("txt{0}" & App_FLD_INTEREST_RATE.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        txtInterestRate = objTextedit
        lcFrame.AddItem(App_FLD_INTEREST_RATE.FrameDetails.GetEnumDescription, txtInterestRate)

        objTextedit = New DevExpress.XtraEditors.TextEdit()
        objTextedit.Name = String.Format("txt{0}" & App_FLD_TERM_MONTHS.FrameDetails.GetEnumDescription, entityname.Replace(App_SCREEN_GEN_INFO.FrameDetails.GetEnumDescription, App_STRING_EMPTY.FrameDetails.GetEnumDescription))
        TxtTermMonths = objTextedit
        ' This is the last item added, so it appears at the bottom of the frame.
        lcFrame.AddItem(App_FLD_TERM_MONTHS.FrameDetails.GetEnumDescription, TxtTermMonths)

    End Sub
End Class
