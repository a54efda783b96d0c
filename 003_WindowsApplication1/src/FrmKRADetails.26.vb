' Builds two titled panels of editors at runtime inside a layout control that the caller passes
' in. Each method adds a GroupControl docked to the top, fills it with a nested LayoutControl, and
' adds captioned editors to that inner layout. Every editor's Name is its field name plus strkey
' with each "|" removed, so strkey "A|1" gives names such as pan_exempted A1 written without the
' space, that is pan_exemptedA1. Lookup rows come from a query string returned by masterLookup,
' which loadds runs with the shared MSTR_ connection settings.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports DevExpress.XtraLayout
Imports System.Drawing
Imports System.Windows.Forms
Imports CCMService.Entity

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Adds the borrower exemption panel with four lookups. Each lookup is filled by
    ''' masterLookup.getPanexempted with a different integer selector: 2, 4, 1 and 3, in the order
    ''' the lookups are added.
    ''' </summary>
    Private Sub addgroup_borrower_exempted_kyc(ByVal LayoutControl1 As LayoutControl, ByVal strkey As String)
        Dim gp_borr_exemp As New GroupControl()
        gp_borr_exemp.Text = "Borrower Exemption Criteria"
        ' With top docking, the parent sets the width and position, so the Height of 150 is what
        ' takes effect and the Width and Location values below are overridden.
        gp_borr_exemp.Dock = DockStyle.Top
        gp_borr_exemp.Height = 150
        gp_borr_exemp.Width = 400
        gp_borr_exemp.Location = New Point(400, 448)
        LayoutControl1.Controls.Add(gp_borr_exemp)

        ' This inner layout fills the group, so the editors added to it are arranged inside the
        ' group's frame rather than in the outer layout.
        Dim layoutcontrolgroup As New LayoutControl()
        layoutcontrolgroup.Dock = DockStyle.Fill
        gp_borr_exemp.Controls.Add(layoutcontrolgroup)

        Dim sel As String = ""
        Dim pan_exempted As New LookUpEdit
        With pan_exempted
            .Name = String.Format("pan_exempted{0}", strkey.Replace("|", ""))
            .Properties.NullText = ""

            Dim v_pan_exempted As String = masterLookup.getPanexempted(LoggedUser, 2, MSTR_DBTYPE)
            With .Properties
                ' Binds to the DefaultView of what loadds returns, so the popup lists the rows the
                ' query string selects.
                .DataSource = loadds(v_pan_exempted, MSTR_DB, MSTR_PROVIDER, MSTR_SCHEMA(0), sel, MSTR_DBTYPE).DefaultView
                .ShowPopupShadow = False
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' The popup does not open on its own while typing and is opened from the button.
                ' Pressing Space closes it and accepts the highlighted row.
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim i As Integer
                i = .Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                ' With a single CODE column, the text shown and the value stored are the same
                ' field.
                .DisplayMember = .Columns.Item(0).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                ' The text box is hidden, so a value can only be picked from the popup and cannot
                ' be typed in.
                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End With
        layoutcontrolgroup.AddItem("Pan Exempted", pan_exempted)
        Dim kyc_exempted As New LookUpEdit
        With kyc_exempted
            .Name = String.Format("kyc_exempted{0}", strkey.Replace("|", ""))
            .Properties.NullText = ""

            Dim v_kyc_exempted As String = masterLookup.getPanexempted(LoggedUser, 4, MSTR_DBTYPE)
            With .Properties
                .DataSource = loadds(v_kyc_exempted, MSTR_DB, MSTR_PROVIDER, MSTR_SCHEMA(0), sel, MSTR_DBTYPE).DefaultView
                .ShowPopupShadow = False
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim i, ii As Integer
                i = .Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                ii = .Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, "DESCRIPTION"))
                ' Shows DESCRIPTION but stores CODE. The CODE column is hidden in the popup, so
                ' users see descriptions while the edit value holds the code.
                .DisplayMember = .Columns.Item(1).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                .Columns(0).Visible = False
                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End With
        layoutcontrolgroup.AddItem("Kyc Exempted", kyc_exempted)

        Dim exemption_category As New LookUpEdit
        With exemption_category
            .Name = String.Format("exemption_category{0}", strkey.Replace("|", ""))
            .Properties.NullText = ""
            ' Uses the same single-column setup as the PAN lookup, with CODE both shown and
            ' stored.
            Dim v_exemption_category As String = masterLookup.getPanexempted(LoggedUser, 1, MSTR_DBTYPE)
            With .Properties
                .DataSource = loadds(v_exemption_category, MSTR_DB, MSTR_PROVIDER, MSTR_SCHEMA(0), sel, MSTR_DBTYPE).DefaultView
                .ShowPopupShadow = False
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                .DisplayMember = .Columns.Item(0).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End With
        layoutcontrolgroup.AddItem("Exemption Category", exemption_category)
        'For rics

        Dim cust_pan_issued_rics As New LookUpEdit
        With cust_pan_issued_rics
            .Name = String.Format("cust_pan_issued_rics{0}", strkey.Replace("|", ""))
            .Properties.NullText = ""
            ' Uses the same two-column setup as the KYC lookup: DESCRIPTION is shown and CODE is
            ' stored.
            Dim v_cust_pan_issued_rics As String = masterLookup.getPanexempted(LoggedUser, 3, MSTR_DBTYPE)
            With .Properties
                .DataSource = loadds(v_cust_pan_issued_rics, MSTR_DB, MSTR_PROVIDER, MSTR_SCHEMA(0), sel, MSTR_DBTYPE).DefaultView
                .ShowPopupShadow = False
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim i, ii As Integer
                i = .Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                ii = .Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, "DESCRIPTION"))
                .DisplayMember = .Columns.Item(1).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                .Columns(0).Visible = False
                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End With
        Dim cust_pan_issued_rics_item As LayoutControlItem = layoutcontrolgroup.AddItem("Cust Pan Issued Rics", cust_pan_issued_rics)

    End Sub

    ''' <summary>
    ''' Adds the exempted letter panel. It holds one lookup filled by masterLookup.getipvflag with
    ''' selector 1, three text editors and a date editor. Key handling is attached to three of the
    ''' text editors at the end.
    ''' </summary>
    Private Sub addgroup_exempted_letter(ByVal LayoutControl1 As LayoutControl, ByVal strkey As String)
        Dim gp_exempted_letter As New GroupControl()
        gp_exempted_letter.Text = "Exempted Letter"
        gp_exempted_letter.Dock = DockStyle.Top
        gp_exempted_letter.Height = 150
        gp_exempted_letter.Width = 400
        gp_exempted_letter.Location = New Point(801, 297)
        LayoutControl1.Controls.Add(gp_exempted_letter)
        LayoutControl1.Controls.Add(gp_exempted_letter)

        Dim layoutcontrolgroup As New LayoutControl()
        layoutcontrolgroup.Dock = DockStyle.Fill
        gp_exempted_letter.Controls.Add(layoutcontrolgroup)

        Dim sel As String = ""
        Dim cust_pan_issued_rics As New LookUpEdit
        With cust_pan_issued_rics
            .Name = String.Format("cust_pan_issued_rics{0}", strkey.Replace("|", ""))
            .Properties.NullText = ""
            ' This lookup uses the same name prefix as the last lookup of the borrower exemption
            ' panel, so both get the same Name when both panels are built with the same strkey.
            Dim v_cust_pan_issued_rics As String = masterLookup.getipvflag(LoggedUser, 1, MSTR_DBTYPE)

            With .Properties
                .DataSource = loadds(v_cust_pan_issued_rics, MSTR_DB, MSTR_PROVIDER, MSTR_SCHEMA(0), sel, MSTR_DBTYPE).DefaultView
                .ShowPopupShadow = False
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Binds the data field "flag" and shows "CODE" only as the column caption. That
                ' field is both displayed and stored.
                .Columns.Add(New LookUpColumnInfo("flag", 20, "CODE"))
                .DisplayMember = .Columns.Item(0).FieldName
                .ValueMember = .Columns.Item(0).FieldName
                .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End With
        Dim cust_pan_issued_rics_lookup As LayoutControlItem = layoutcontrolgroup.AddItem("VERIFIED", cust_pan_issued_rics)

        ' CharacterCasing.Upper turns typed letters into capitals, so the verifier ID is entered
        ' in uppercase.
        Dim cBankCod As New TextEdit
        With cBankCod
            .Name = String.Format("ipvd_brwr_verified_by{0}", strkey.Replace("|", ""))
            .Properties.CharacterCasing = CharacterCasing.Upper
            Dim BankCod As LayoutControlItem = layoutcontrolgroup.AddItem("Verified by (ID)", cBankCod)
        End With

        Dim dbradio_verification As New DateEdit
        With dbradio_verification
            .Name = String.Format("dbradio_verification{0}", strkey.Replace("|", ""))
            ' Starts with empty text, so no date shows until the user enters one.
            .Text = ""
            With .Properties
                .Mask.UseMaskAsDisplayFormat = True
                ' The advancing-caret date mask moves the caret to the next date part once the
                ' current part is complete.
                .Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
                .UseMaskAsDisplayFormat = True
            End With
        End With
        layoutcontrolgroup.AddItem("verified By Branch", dbradio_verification)
        ' The edit mask is set after the editor joins the layout and comes from
        ' FormatDate.FormatString. UseMaskAsDisplayFormat makes the displayed value follow that
        ' same pattern.
        With dbradio_verification.Properties
            .Mask.EditMask = FormatDate.FormatString
            .Mask.UseMaskAsDisplayFormat = True
        End With

        Dim cssm_code As New TextEdit
        With cssm_code
            .Name = String.Format("cssm_code{0}", strkey.Replace("|", ""))
            .Properties.CharacterCasing = CharacterCasing.Upper
            Dim assignstaf As LayoutControlItem = layoutcontrolgroup.AddItem("Assgined Staf ID", cssm_code)
        End With
        ' This text editor does not get uppercase casing, unlike the verifier ID and staff ID
        ' editors.
        Dim customer_sign As New TextEdit
        With customer_sign
            .Name = String.Format("customer_sign{0}", strkey.Replace("|", ""))
        End With
        Dim customer_signs As LayoutControlItem = layoutcontrolgroup.AddItem("Attacted Direct Sign(ID)", customer_sign)

        ' The handlers are attached after all editors exist. Each handler is tied to one editor
        ' instance, so each panel built with a different strkey gets its own subscriptions.
        AddHandler cssm_code.KeyPress, AddressOf cssm_code_Keypress
        AddHandler customer_sign.KeyPress, AddressOf customer_sign_Keypress
        AddHandler cBankCod.KeyPress, AddressOf cBankCod_Keypress
    End Sub

End Class
