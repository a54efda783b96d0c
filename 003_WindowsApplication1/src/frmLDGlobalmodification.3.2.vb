' Lets the user load active clients from the LD back office or from the CDSL or NSDL depository
' tables, tick the ones to change, and pick a field to modify across them. cmdRefresh_Click builds
' an Oracle query from the cboOption choice and binds it to grconselect, with a "Select" checkbox
' column for ticking rows. FillFieldList fills leFieldList with the modifiable fields, and the
' list depends on the same option and on company code gCompanyInfo(16). leldfirmname loads its
' firm list once, when its handle is created, and the LD query filters on that firm. Option
' Compare Text makes every string comparison here case-insensitive, so a typed "ld" matches "LD".
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns the editing panel to a neutral state: labels read "Field Name" in black, the three
    ''' editors are disabled, the lookup loses its data source, and the import and master links are
    ''' hidden.
    ''' </summary>
    Private Sub Disablecontrols()

        lblcheckedit.ForeColor = Color.Black
        lblLookupEdit.ForeColor = Color.Black
        lblTextEdit.ForeColor = Color.Black

        lblcheckedit.Text = "Field Name"
        lblLookupEdit.Text = "Field Name"
        lblTextEdit.Text = "Field Name"
        lblImportFile.Text = "Field Name"

        ctrlTextEdit1.ForeColor = Color.Black
        ctrlCheckedit1.ForeColor = Color.Black
        ctrlLookUpEdit1.ForeColor = Color.Black
        ' Dropping the data source stops the lookup from showing values left over from the
        ' previously chosen field.
        ctrlLookUpEdit1.Properties.DataSource = Nothing
        ctrlTextEdit1.Enabled = False
        ctrlCheckedit1.Enabled = False
        ctrlLookUpEdit1.Enabled = False
        lblImportFile.Visible = False
        btnImportFile.Visible = False
        hylnkSampleFile.Visible = False
        hylnkMaster.Visible = False


        ' Restores the text editor's defaults: upper-case input, no length limit (MaxLength 0
        ' means unlimited in DevExpress) and no mask. This undoes any field-specific setting made
        ' earlier.
        ctrlTextEdit1.Properties.CharacterCasing = CharacterCasing.Upper
        ctrlTextEdit1.Properties.MaxLength = 0

        ctrlTextEdit1.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        ctrlTextEdit1.Properties.Mask.EditMask = ""
    End Sub

    ''' <summary>
    ''' Only empties the editor values. Enabled state, labels and masks are left as they are, so
    ''' this can run without undoing a layout set by Disablecontrols or by field-specific code.
    ''' </summary>
    Private Sub clearcontrol()

        ctrlLookUpEdit1.Text = ""
        ' Text and EditValue are both blanked so the lookup keeps no selected key behind an empty
        ' display.
        ctrlLookUpEdit1.EditValue = ""
        ctrlTextEdit1.Text = ""
        ctrlCheckedit1.Checked = False

    End Sub
    ''' <summary>
    ''' After confirmation, re-enables the main-menu items before closing the form.
    ''' </summary>
    Private Sub cmdexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexit.Click
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Set before Close so it already reads True while the form's closing events run.
            IsExiting = True

            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True


                .mnuldglobalmodification.Enabled = True
            End With
            Me.Close()
        End If

    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click

        ' Clearing data sources and columns first makes the views rebuild their columns from the
        ' new table's schema. Otherwise LD-only columns such as "LD Backoffice Code" would linger
        ' after switching to CDSL or NSDL.
        grconselect.DataSource = Nothing
        grConImportData.DataSource = Nothing

        grvwselect.Columns.Clear()
        grVwImportData.Columns.Clear()

        Dim lcstr As String = ""
        Dim jk As Integer = 0
        Dim lcSelectQuery As DataTable

        ' An LD query filters on the chosen firm, so a firm is required before anything runs.
        If cboOption.Text.Trim = "LD" And leldfirmname.Text.Trim = "" Then

            XtraMessageBox.Show("Please Select Firm", Me.Text)
            leldfirmname.Focus()
            Exit Sub

        End If

        lcstr = ""
        lcSelectQuery = New DataTable

        If cboOption.Text.Trim = "LD" Then

            lcstr = ""

            ' "SELECT 0" gives every row an unticked Select flag. The quoted aliases keep their
            ' case and spaces in Oracle and must match the column names used by the grid lookups
            ' further down.
            lcstr += " SELECT 0 as ""Select"", TBLCLMAST.CCLIENTCODE AS ""Client Code"",  TBLCLMAST.CCLIENTNAME AS ""Client Name"", tblcldetails.cpannumber as ""PAN Number"", TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO Number"", "
            lcstr += " trim(TBLLDCLDETAILS.COWNCODE) AS ""LD Backoffice Code"",trim(TBLLDCLDETAILS.CTERMINALID) AS ""LD UCC Code"", TBLLDCLDETAILS.CFIRMNUMBER AS ""LD Firm"", tblldcldpbank.cbranchcode as ""Branch Code"" "
            lcstr += " from tblclmast,tblcldetails, tblldcldetails,tblldcldpbank "
            lcstr += " where tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber "
            lcstr += " and tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber "
            lcstr += " and tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber "
            ' Matching firm numbers between the bank and LD detail tables keeps both joined rows
            ' on the same firm, and the next line limits them to the firm chosen in leldfirmname
            ' (its ValueMember, CFIRMNUMBER).
            lcstr += " and tblldcldpbank.cfirmnumber=tblldcldetails.cfirmnumber"
            lcstr &= " and tblldcldpbank.cfirmnumber='" & leldfirmname.EditValue & "'"

        ElseIf cboOption.Text.Trim = "CDSL" Then
            lcstr = ""

            lcstr += " SELECT 0 as ""Select"", TBLCLMAST.CCLIENTCODE AS ""Client Code"",  TBLCLMAST.CCLIENTNAME AS ""Client Name"", tblcldetails.cpannumber as ""PAN Number"", TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO Number"", "
            lcstr += " trim(tblcdslcldetails.cclientboid) AS ""CDSL BOID"" "
            lcstr += " from tblclmast,tblcldetails, tblcdslcldetails "
            lcstr += " where tblclmast.ncommonclientnumber=tblcdslcldetails.ncommonclientnumber "
            lcstr += " and tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber "

        ElseIf cboOption.Text.Trim = "NSDL" Then
            lcstr = ""

            lcstr += " SELECT 0 as ""Select"", TBLCLMAST.CCLIENTCODE AS ""Client Code"",  TBLCLMAST.CCLIENTNAME AS ""Client Name"", tblcldetails.cpannumber as ""PAN Number"", TBLCLMAST.NCOMMONCLIENTNUMBER AS ""ZENSATRO Number"", "
            lcstr += " trim(tblnsdlcldetails.cclientboid) AS ""NSDL BOID"" "
            lcstr += " from tblclmast,tblcldetails, tblnsdlcldetails "
            lcstr += " where tblclmast.ncommonclientnumber=tblnsdlcldetails.ncommonclientnumber "
            lcstr += " and tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber "

        End If

        ' Appended to whichever branch ran, so every option returns only clients whose status is
        ' 'T'.
        lcstr += "  and tblclmast.cclientstatus='T'"
        If ctxtClientCode.Text <> "" Then
            ' Single quotes in the typed code are doubled so they stay inside the SQL literal; for
            ' example O'NEIL becomes 'O''NEIL'.
            lcstr += "  and tblclmast.cclientcode = '" + ctxtClientCode.Text.Replace("'", "''") + "'"
        End If

        lcstr += " order by TBLCLMAST.CCLIENTNAME"

        lcSelectQuery = GetDataTable(lcstr)
        grconselect.DataSource = lcSelectQuery
        ' An empty result keeps Refresh enabled and clears the client code so the user can try
        ' again. A non-empty result disables Refresh.
        If lcSelectQuery.Rows.Count = 0 Then
            cmdRefresh.Enabled = True
            XtraMessageBox.Show("Please enter valid client code", "LD Global Modification")
            ctxtClientCode.Text = ""
        Else
            cmdRefresh.Enabled = False
        End If
        ' With exactly one matching client, for example after searching a single client code, the
        ' row is ticked automatically so the user need not tick it by hand.
        If lcSelectQuery.Rows.Count = 1 Then
            For jk = 0 To grvwselect.RowCount - 1
                grvwselect.SetRowCellValue(jk, "Select", 1)
            Next
        End If

        ' "Select" is the only column shown with the checkbox editor. The columns made not
        ' editable below are identity data; in the LD view, UCC Code and Branch Code stay
        ' editable.
        grvwselect.Columns("Select").ColumnEdit = repochk


        grvwselect.Columns("Client Code").OptionsColumn.AllowEdit = False
        grvwselect.Columns("Client Name").OptionsColumn.AllowEdit = False

        grvwselect.Columns("PAN Number").OptionsColumn.AllowEdit = False
        grvwselect.Columns("ZENSATRO Number").OptionsColumn.AllowEdit = False
        If cboOption.Text.Trim = "LD" Then
            grvwselect.Columns("LD Backoffice Code").OptionsColumn.AllowEdit = False
            grvwselect.Columns("LD Firm").OptionsColumn.AllowEdit = False

        End If


        cmdsave.Enabled = True
        cmdImportClientList.Enabled = True

        ' These indexes are the UPI ID, Commodity Items, Commodity Option, Sub Category and
        ' Commodity Category entries from FillFieldList. Only those show the master link.
        If leFieldList.EditValue = 71 Or leFieldList.EditValue = 72 Or leFieldList.EditValue = 73 Or leFieldList.EditValue = 76 Or leFieldList.EditValue = 77 Then
            hylnkMaster.Visible = True
        Else
            hylnkMaster.Visible = False
        End If


        ' Returns to the first tab, where the loaded client grid is shown.
        tbpage.SelectedTabPageIndex = 0

    End Sub
    ''' <summary>
    ''' Loads the firm list lazily, the first time the control's window handle exists. The
    ''' DataSource check stops a recreated handle from querying again.
    ''' </summary>
    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated

        Dim lcstr As String = ""
        Dim lsStrQry As String = ""
        Try
            If leldfirmname.Properties.DataSource Is Nothing Then

                ' For company code "0014", the display text also carries the firm code, as
                ' "name-code". Either way the value stays the user firm code.
                If gCompanyInfo(16) = "0014" Then

                    lcstr = "Select  trim(ldbo.tblfirmcreation.CFIRMNAME)||'-'||trim(ldbo.tblfirmcreation.CUSERFIRMCODE) as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    lcstr += "order by ldbo.tblfirmcreation.CFIRMNAME "

                Else
                    lcstr = "Select  ldbo.tblfirmcreation.CFIRMNAME as ""CFIRMNAME"" ,ldbo.tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from ldbo.tblfirmcreation@cmldlink "
                    lcstr += "order by ldbo.tblfirmcreation.CFIRMNAME "

                End If
                With leldfirmname.Properties
                    ' Reads through the LD connection. The tables are reached over the cmldlink
                    ' database link, and the query text is passed as shown.
                    .DataSource = ModDataCall.LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lsStrQry).DefaultView
                    .SearchMode = SearchMode.AutoComplete
                    ' With the dropdown never shown, the user picks a firm by typing, and
                    ' AutoComplete completes the text against CFIRMNAME.
                    .ShowDropDown = ShowDropDown.Never
                    .ShowPopupShadow = False
                    ' Columns are added only when none exist, so a second load does not duplicate
                    ' them.
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNAME", 20, "Firm Name"))
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIRMNUMBER", 10, "Firm Code"))
                    End If
                    .DisplayMember = "CFIRMNAME"
                    .ValueMember = "CFIRMNUMBER"
                    ' The code column only supplies the value. Hiding it leaves just the firm name
                    ' visible.
                    .Columns.Item("CFIRMNUMBER").Visible = False
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Tests a string by assigning it to a Date, which uses late-bound conversion under the current
    ''' culture. Any conversion error jumps to L0 and returns False. For example, "31/02/2020" fails
    ''' because February has no 31st in either day-first or month-first reading.
    ''' </summary>
    Private Function IsValidDate(ByVal lcStringtocheck As String) As Boolean
        Dim lcValidDate As Boolean = False
        On Error GoTo L0

        Dim lcDatetoBeChecked As Date = lcStringtocheck
        IsValidDate = True
        Exit Function

L0:
        IsValidDate = lcValidDate
    End Function

    ''' <summary>
    ''' Builds the list of modifiable fields as a UNION ALL of constant rows from Oracle's dual
    ''' table, each with an index and a display name. The index is the lookup's value and is what
    ''' other code, such as the master-link check in cmdRefresh_Click, compares against.
    ''' </summary>
    Private Sub FillFieldList()

        ' Clearing the source first means the guard below always passes, so the list is rebuilt on
        ' every call and follows the current cboOption and company.
        leFieldList.Properties.DataSource = Nothing

        Dim lcstr As String = ""
        Dim lsStrQry As String = ""
        Try
            If leFieldList.Properties.DataSource Is Nothing Then

                ' Each fragment must be separated from the previous one by a space. Where a
                ' fragment has no leading space, it relies on the trailing space of the one before
                ' it.
                lcstr += "Select  1 as ""NFIELDINDEX"", 'E Confirmation' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  2 as ""NFIELDINDEX"", 'Demat Payout Status (AR/AH)' as ""CFIELDNAME"" from dual "
                If cboOption.Text.Trim = "LD" Then
                    ' Family (3) is added here for LD and again in the CDSL block. The options
                    ' exclude each other, so index 3 appears at most once; Group Code (45) works
                    ' the same way for CDSL and NSDL.
                    lcstr += " Union All Select  3 as ""NFIELDINDEX"", 'Family' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  4 as ""NFIELDINDEX"", 'Sub Group Code' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  5 as ""NFIELDINDEX"", 'Interest Rate' as ""CFIELDNAME"" from dual "
                End If
                lcstr += " Union All Select  6 as ""NFIELDINDEX"", 'Internet Trading Client' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  7 as ""NFIELDINDEX"", 'Active Client with file' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  8 as ""NFIELDINDEX"", 'HRT Client' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  9 as ""NFIELDINDEX"", 'Print Branch Contract' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  10 as ""NFIELDINDEX"", 'Print Branch Bill' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  11 as ""NFIELDINDEX"", 'Grace Period' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  12 as ""NFIELDINDEX"", 'BSDA Flag' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  13 as ""NFIELDINDEX"", 'POA Flag' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  16 as ""NFIELDINDEX"", 'RC/B2B Option' as ""CFIELDNAME"" from dual "
                ' Indexes 14, 15 and 17 through 37 are offered only for company code "0002".
                If gCompanyInfo(16) = "0002" Then
                    lcstr += " Union All Select  14 as ""NFIELDINDEX"", 'Profile Code' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  15 as ""NFIELDINDEX"", 'STCI 2or3in Option' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  17 as ""NFIELDINDEX"", 'WMS DP ID Details' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  18 as ""NFIELDINDEX"", 'WMS Client Bank Details' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  19 as ""NFIELDINDEX"", 'RGESS Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  20 as ""NFIELDINDEX"", 'Fax Indemnity' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  21 as ""NFIELDINDEX"", 'E-Stmt Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  22 as ""NFIELDINDEX"", 'Positive Confirmation' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  23 as ""NFIELDINDEX"", 'SARAL' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  24 as ""NFIELDINDEX"", 'No download of e-mail ID to Issuer/RTA' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  25 as ""NFIELDINDEX"", 'Alternate Email(ONLY FOR NSDL)' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  26 as ""NFIELDINDEX"", 'Defaulter List' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  27 as ""NFIELDINDEX"", 'Thumb Impression' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  28 as ""NFIELDINDEX"", 'Visually Challenged' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  29 as ""NFIELDINDEX"", 'DIS Not Required' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  30 as ""NFIELDINDEX"", 'Address Preference Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  31 as ""NFIELDINDEX"", 'SOA Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  32 as ""NFIELDINDEX"", 'SOH Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  33 as ""NFIELDINDEX"", 'SOB Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  34 as ""NFIELDINDEX"", 'Standing Instruction Indicator For Auto Pledge Confirmation' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  35 as ""NFIELDINDEX"", 'Standing Instruction Indicator for Credit' as ""CFIELDNAME"" from dual"
                    lcstr += " Union All Select  36 as ""NFIELDINDEX"", 'Mothers Maiden Name' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  37 as ""NFIELDINDEX"", 'Mothers Name' as ""CFIELDNAME"" from dual "

                End If


                lcstr += " Union All Select  38 as ""NFIELDINDEX"", 'Freeze Accounts' as ""CFIELDNAME"" from dual "

                If cboOption.Text.Trim = "CDSL" Then

                    lcstr += " Union All Select  3 as ""NFIELDINDEX"", 'Family' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  39 as ""NFIELDINDEX"", 'Billing Frequency' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  40 as ""NFIELDINDEX"", 'Omit Print – Bill' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  41 as ""NFIELDINDEX"", 'Omit Print – Holding' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  42 as ""NFIELDINDEX"", 'Digital Status' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  43 as ""NFIELDINDEX"", 'KRA Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  44 as ""NFIELDINDEX"", 'Risk Category Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  45 as ""NFIELDINDEX"", 'Group Code' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  46 as ""NFIELDINDEX"", 'Statement Frequency' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  48 as ""NFIELDINDEX"", 'Mobile for SMS' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  49 as ""NFIELDINDEX"", 'Email for SMS' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  50 as ""NFIELDINDEX"", 'Omit Print – Transaction' as ""CFIELDNAME"" from dual "

                End If
                If cboOption.Text.Trim = "NSDL" Then
                    lcstr += " Union All Select  45 as ""NFIELDINDEX"", 'Group Code' as ""CFIELDNAME"" from dual "

                End If
                lcstr += " Union All Select  47 as ""NFIELDINDEX"", 'Annual Income' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  51 as ""NFIELDINDEX"", 'GST Related Setting' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  52 as ""NFIELDINDEX"", 'Aadhar Number' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  53 as ""NFIELDINDEX"", 'Sebi MTF Allowed' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  54 as ""NFIELDINDEX"", 'Email Mobile Family' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  55 as ""NFIELDINDEX"", 'AML Category' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  56 as ""NFIELDINDEX"", 'Segment Details' as ""CFIELDNAME"" from dual "
                If cboOption.Text.Trim = "CDSL" Then
                    lcstr += " Union All Select  57 as ""NFIELDINDEX"", 'Statement Flag' as ""CFIELDNAME"" from dual "
                    lcstr += " Union All Select  58 as ""NFIELDINDEX"", 'ECAS Mode' as ""CFIELDNAME"" from dual "
                    ' Language Code uses index 70 and is CDSL-only. The list is sorted by name, so
                    ' index order does not affect display.
                    lcstr += " Union All Select 70 as ""NFIELDINDEX"", 'Language Code' as ""CFIELDNAME"" from dual "
                End If
                lcstr += " Union All Select  59 as ""NFIELDINDEX"", 'In-Person Verification' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  60 as ""NFIELDINDEX"", 'SEBI 10000 Retention' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  61 as ""NFIELDINDEX"", 'Team Leader' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  62 as ""NFIELDINDEX"", 'Introducer Code' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  63 as ""NFIELDINDEX"", 'Relationship Code' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  64 as ""NFIELDINDEX"", 'Active Client' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  65 as ""NFIELDINDEX"", 'Authorization Type' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  66 as ""NFIELDINDEX"", 'Authorization Date' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  67 as ""NFIELDINDEX"", 'Annual Income with file' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  68 as ""NFIELDINDEX"", 'DP Recovery Flag' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select  69 as ""NFIELDINDEX"", 'IBT Mobile Client' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select 71 as ""NFIELDINDEX"", 'UPI ID' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select 72 as ""NFIELDINDEX"", 'Commodity Items' as ""CFIELDNAME"" from dual "
                lcstr += " Union All Select 73 as ""NFIELDINDEX"", 'Commodity Option' as ""CFIELDNAME"" from dual "
                lcstr += "Union All Select 74 as ""NFIELDINDEX"", 'Brokerage Option' as ""CFIELDNAME"" from dual "
                lcstr += "Union All Select 75 as ""NFIELDINDEX"", 'Date of Birth' as ""CFIELDNAME"" from dual "
                lcstr += "Union All Select 76 as ""NFIELDINDEX"", 'Sub Category' as ""CFIELDNAME"" from dual "
                lcstr += "Union All Select 77 as ""NFIELDINDEX"", 'Commodity Category' as ""CFIELDNAME"" from dual "
                ' Sorting by display name puts the entries in alphabetical order whatever their
                ' index. The quoted alias matches the case-sensitive column name.
                lcstr += " order by ""CFIELDNAME"""
                With leFieldList.Properties
                    .DataSource = ModDataCall.LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), lsStrQry).DefaultView
                    .SearchMode = SearchMode.AutoComplete
                    ' As with the firm lookup, the user selects by typing, with AutoComplete
                    ' against CFIELDNAME.
                    .ShowDropDown = ShowDropDown.Never
                    .ShowPopupShadow = False
                    If .Columns.Count = 0 Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NFIELDINDEX", 20, "Field Index"))
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CFIELDNAME", 10, "Field Name"))
                    End If
                    .DisplayMember = "CFIELDNAME"
                    .ValueMember = "NFIELDINDEX"
                    ' NFIELDINDEX is the ValueMember, so EditValue holds the numeric index while
                    ' only the name is shown.
                    .Columns.Item("NFIELDINDEX").Visible = False
                End With
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


End Class
