' Runs the custodian master maintenance form. Toolbar clicks are turned into form events, and the
' add event validates the entry, asks for confirmation and then saves it. After a save or cancel,
' the form is reset and both grids are reloaded. The right grid lists every custodian row that is
' not deleted. The left editors and the detail grid show the rows that match one index,
' participant type and optional firm number. Shared fields such as Cmb_AddType,
' StrStoreFirmnumberfromquery, StrStoreParticipantcodefromquery and Fl_CheckfirmInFillgrid pass
' state between save, reset and detail loading, so the order in which they are set matters.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmLDCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each event is raised only by brMainMenu_ItemClick. In this file only AddClick and CloseClick
    ''' are handled.
    ''' </summary>
    Public Event AddClick As AddClickEventHandler
    Public Event UpdateClick As UpdateClickEventHandler
    Public Event DeleteClick As DeleteClickEventHandler
    Public Event SaveClick As SaveClickEventHandler
    Public Event CancelClick As CancelClickEventHandler
    Public Event FirstClick As FirstClickEventHandler
    Public Event QueryClick As QueryClickEventHandler
    Public Event PrintClick As PrintClickEventHandler
    Public Event CloseClick As CloseClickEventHandler

    Private Sub FillGridCustodian()
        Try

            '' FILLS THE RIGHT GRID

            Dim Str_Criteria As String = ""
            Dim Cls_Data As DataTable
            Dim String_ErrorMessage As String = ""
            Str_Criteria = ""
            ' The aliases do not match their columns: PARTICIPANT_CODE holds LDCUSTOIDX and
            ' PARTICIPANT_TYPE holds LDCUSTONAME. The grid headers come from these aliases.
            Str_Criteria = Str_Criteria + "SELECT LDCUSTOIDX as PARTICIPANT_CODE , TRIM(LDCUSTONAME) as PARTICIPANT_TYPE , "
            ' TRIM removes only the outer spaces. Address parts "A", "", "C", "" become "A  C "
            ' and then "A  C", so empty middle parts still leave a double space inside.
            Str_Criteria = Str_Criteria + "TRIM(LDCUSTOADDRESS1 || ' ' || LDCUSTOADDRESS2 || ' ' || LDCUSTOADDRESS3 || ' ' || LDCUSTOADDRESS4) as CUSTODIAN_ADDRESS , " &
                "TRIM(LDCUSTCONTACTDTL) as CONTACT_DETAILS , TRIM(LDCUSTOWEBSITE) as WEBSITE_DTL , "
            Str_Criteria = Str_Criteria + "(LDCUSTOSTARTDATE) as START_DATE , (LDCUSTOENDDATE) as END_DATE " &
                "FROM LDCUSTODIAN_MSTR where LDCUSTOENTRYTYPE <> " & LD_DELETE & ""
            '' CHECKS FOR ANY RECORDS

            Cls_Data = GetDataTableODBC(Str_Criteria, Nothing)

            ' The grid is cleared first so that a Nothing or empty result leaves it blank rather
            ' than showing rows from the last load.
            grConCustodian.DataSource = Nothing
            If Cls_Data Is Nothing Then
                Exit Sub
            Else
                If Cls_Data.Rows.Count > 0 Then
                    grConCustodian.DataSource = Cls_Data
                    ' The grid is made read-only, headers are set and columns are sized only when
                    ' rows were bound.
                    grvwCustodian.OptionsBehavior.Editable = False
                    SetHeader(grvwCustodian)
                    AutoSizeColumns(grvwCustodian)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub FillCustodianDetailAfterQuery(ByVal param_Firmnumber As String, ByVal param_LDCustodianMasterIDX As String, ByVal param_LDCustoParticipant_Type As String)
        Try
            '' FILLS THE LEFT GRID

            Dim Str_Criteria As String = ""
            Dim RSet As DataTable
            Dim String_ErrorMessage As String = ""
            Str_Criteria = ""
            Str_Criteria = Str_Criteria + "select ldfirmnumber, ldforchange, LDCUSTOPARTICIPANT_CODE, "
            Str_Criteria = Str_Criteria + "LDCUSTOPARTICIPANT_TYPE, LDCUSTOTERMINALCODE "
            Str_Criteria = Str_Criteria + ", LDCUSTODIAN_CODE,  " &
                "LDCUSTODIAN_INSTITUTION  FROM " &
                "LDCUSTODIAN_MSTR WHERE "
            ' Single quotes in each parameter are doubled before the value is wrapped in quotes,
            ' so a value like O'Neil stays inside its string literal.
            Str_Criteria = Str_Criteria + " LDCustoIdx = " & Chr(39) & Replace(param_LDCustodianMasterIDX, "'", "''") & Chr(39) & ""
            Str_Criteria = Str_Criteria + " AND LDCUSTOPARTICIPANT_TYPE = " & Chr(39) & Replace(param_LDCustoParticipant_Type, "'", "''") & Chr(39) & ""
            Str_Criteria = Str_Criteria + " AND LDCUSTOENTRYTYPE <> " & LD_DELETE & ""
            ' The trailing AND is always closed by "1 = 1", which makes the firm filter optional.
            ' With an empty firm the clause ends "AND 1 = 1". With "F1" it ends "AND LDFIRMNUMBER
            ' = 'F1' AND 1 = 1".
            Str_Criteria = Str_Criteria + " AND "
            If param_Firmnumber <> "" Then
                Str_Criteria = Str_Criteria + " LDFIRMNUMBER = " & Chr(39) & Replace(param_Firmnumber, "'", "''") & Chr(39) & " AND "
            End If
            Str_Criteria = Str_Criteria + " 1 = 1 "

            RSet = GetDataTableODBC(Str_Criteria, Nothing)
            If RSet Is Nothing Then
            Else
                If RSet.Rows.Count > 0 Then
                    ' Only the first matching row fills the editors. When nothing matches, the
                    ' editors keep their current values.
                    ccboFirmnumber.Text = RSet.Rows(0)("LDFIRMNUMBER").ToString.Trim
                    leexchange.EditValue = RSet.Rows(0)("LDFORCHANGE").ToString.Trim
                    ' Both EditValue and Text are set because the lookup uses the exchange code as
                    ' both its value and its display member.
                    leexchange.Text = RSet.Rows(0)("LDFORCHANGE").ToString.Trim

                    ctxtparticipantcode.Text = RSet.Rows(0)("LDCUSTOPARTICIPANT_CODE").ToString.Trim
                    ctxtterminalcode.Text = RSet.Rows(0)("LDCUSTOTERMINALCODE").ToString.Trim
                    ctxtterminstitution.Text = RSet.Rows(0)("LDCUSTODIAN_CODE").ToString.Trim

                    ctxtcustodiancode.Text = RSet.Rows(0)("LDCUSTODIAN_CODE").ToString.Trim
                    ctxtcustinstitution.Text = RSet.Rows(0)("LDCUSTODIAN_INSTITUTION").ToString.Trim

                End If
            End If
            RSet = Nothing
            ' Setting Fl_CheckfirmInFillgrid to True skips the detail grid refresh for exactly one
            ' call, because the flag is reset to False below whatever branch runs.
            If Fl_CheckfirmInFillgrid = False Then
                ' RSet is Nothing at this point, so this line empties the detail grid before it is
                ' reloaded.
                grConFirmDetail.DataSource = RSet
                Str_Criteria = ""
                ' This query has no entry-type or firm filter, so deleted rows are shown too.
                ' Entry types 1, 2 and 3 are labelled CREATE, UPDATE and DELETE, and empty date
                ' strings are turned into NULL.
                Str_Criteria = Str_Criteria + "SELECT LD.LDCUSTOIDX AS CODE, LD.LDCUSTONAME AS TYPE, LD.LDCUSTOWEBSITE AS WEBSITE, " &
                    "TRIM(LD.ldcustoaddress1 ||' '|| LD.ldcustoaddress2 ||' '|| LD.ldcustoaddress3 ||' '|| LD.ldcustoaddress4) AS ADDRESS, " &
                    "CASE WHEN LD.LDCUSTOSTARTDATE = '' THEN NULL ELSE LD.LDCUSTOSTARTDATE END AS STARTDATE, " &
                    "CASE WHEN LD.LDCUSTOENDDATE = '' THEN NULL ELSE LD.LDCUSTOENDDATE END AS ENDDATE, " &
                    "CASE WHEN LD.LDCUSTOENTRYTYPE = 1  THEN 'CREATE' " &
                    "WHEN LD.LDCUSTOENTRYTYPE = 2 THEN 'UPDATE' " &
                    "WHEN LD.LDCUSTOENTRYTYPE = 3 THEN 'DELETE' " &
                    "END AS ACTION " &
                    "FROM LDCUSTODIAN_MSTR LD WHERE "
                Str_Criteria = Str_Criteria + " LD.LDCUSTOIDX = " & Chr(39) & Replace(param_LDCustodianMasterIDX, "'", "''") & Chr(39) & ""
                Str_Criteria = Str_Criteria + " AND LDCUSTOPARTICIPANT_TYPE = " & Chr(39) & Replace(param_LDCustoParticipant_Type, "'", "''") & Chr(39) & ""
                RSet = GetDataTableODBC(Str_Criteria, Nothing)
                If RSet Is Nothing Then
                Else
                    If RSet.Rows.Count > 0 Then
                        grConFirmDetail.DataSource = RSet
                        grvwFirmDetail.OptionsBehavior.Editable = False
                    End If
                End If
            End If
            Fl_CheckfirmInFillgrid = False
            RSet = Nothing
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub MenuNo() Handles Me.CloseClick
        Try
            ' Only a Yes answer closes the form. Any other answer leaves everything unchanged.
            If DevExpress.XtraEditors.XtraMessageBox.Show(CLD_MSGCLOSECONFIRM, CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Fl_ConfirmRestrictedClick = True
                ' The shared helpers and the navigation table are released, and the frmMenu items
                ' are re-enabled before the form closes.
                ccHolds = Nothing
                ccContainers = Nothing
                dtFillClick = Nothing
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuLDcustodianmast.Enabled = True
                End With
                MyBase.Close()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try

    End Sub

    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            ' Option Compare Text makes these name comparisons case-insensitive. An item whose
            ' name matches none of the constants raises no event.
            If e.Item.Name = CLD_ADDCLICK Then
                RaiseEvent AddClick()
            ElseIf e.Item.Name = CLD_UPDATECLICK Then
                RaiseEvent UpdateClick()
            ElseIf e.Item.Name = CLD_DELETECLICK Then
                RaiseEvent DeleteClick()
            ElseIf e.Item.Name = CLD_SAVECLICK Then
                RaiseEvent SaveClick()
            ElseIf e.Item.Name = CLD_CANCELCLICK Then
                RaiseEvent CancelClick()
            ElseIf e.Item.Name = CLD_FIRSTCLICK Then
                RaiseEvent FirstClick()
            ElseIf e.Item.Name = CLD_QUERYCLICK Then
                RaiseEvent QueryClick()
            ElseIf e.Item.Name = CLD_PRINTCLICK Then
                RaiseEvent PrintClick()
            ElseIf e.Item.Name = CLD_CLOSECLICK Then
                RaiseEvent CloseClick()
            End If

        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub leexchange_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leexchange.HandleCreated
        Dim Str_Query As String = "" '''''''''''''''' TO HOLD THE QUERY 
        Dim Str_Column As String = "" ''''''' TO HOLD THE COLUMN OF THE EDIT CONTROL
        ' The data source is cleared first, so the check below always passes and the exchange
        ' codes are loaded again each time the handle is created.
        leexchange.Properties.DataSource = Nothing
        Try
            With leexchange
                If .Properties.DataSource Is Nothing Then
                    Str_Query = ""
                    Str_Query = Str_Query + "SELECT LDEXCHANGE_CODE FROM LDEXCHANGE_MSTR "
                    ' If GetDataTableODBC returns Nothing, reading DefaultView throws and the
                    ' exception goes to ErrorHandler.
                    .Properties.DataSource = GetDataTableODBC(Str_Query, Nothing).DefaultView
                    ' The column is added only when none exist, so a recreated handle does not add
                    ' a duplicate column.
                    If .Properties.Columns.Count = 0 Then .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CLDexchange_Code, 30, "Exchange-Code"))
                    .Properties.DisplayMember = CLDexchange_Code
                    .Properties.ValueMember = CLDexchange_Code
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub __fetchAddClick() Handles Me.AddClick
        Try
            ' The four fields are checked only for the CADVSEARCH add type, in order. The first
            ' empty field shows a message, gets focus and stops the add.
            If Cmb_AddType = CADVSEARCH Then
                If ccboFirmnumber.Text = String.Empty Then
                    Dim Var_ButtonClicked As System.Windows.Forms.DialogResult
                    Var_ButtonClicked = DevExpress.XtraEditors.XtraMessageBox.Show("Enter Firm No.", CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.ccboFirmnumber.Focus()
                    Exit Sub
                End If
                If leexchange.Text.ToString.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter for or changes", CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.leexchange.Focus()
                    Exit Sub
                End If
                If ctxtparticipantcode.Text.ToString.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(" Enter Participant Code", CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                    Me.ctxtparticipantcode.Focus()
                    Exit Sub
                End If
                If ctxtterminalcode.Text.ToString.Trim = "" Then

                    Dim Var_ButtonClicked As System.Windows.Forms.DialogResult
                    Var_ButtonClicked = DevExpress.XtraEditors.XtraMessageBox.Show(" Enter terminal Code,Institution", CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.OK)

                    Me.ctxtterminalcode.Focus()
                    Exit Sub
                End If
            End If
            ' The DialogResult is stored as its number in a string and then compared numerically.
            ' 6 is Yes and saves, 7 is No and leaves the entry as it is, and 2 is Cancel and
            ' resets the form, discarding the entry.
            Dim Str_Message As String = DevExpress.XtraEditors.XtraMessageBox.Show(CLD_MSGSAVECONFIRM, CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.YesNoCancel)
            If Str_Message = 6 Then
                Call __fetchSaveClick()

            ElseIf Str_Message = 7 Then

            ElseIf Str_Message = 2 Then
                Call __FetchInitializeForm()
            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    Private Sub __fetchSaveClick()
        Try
            Dim arrAddMode_arguments As System.Collections.ArrayList
            arrAddMode_arguments = New System.Collections.ArrayList

            Dim Message_Param As String
            With arrAddMode_arguments
                ' The table name constant must come first. Each later item joins a column prefix
                ' constant with its trimmed value, and the entry type comes last.
                .Add(CLDTablenamecustodianmast)
                .Add(CLDFIRMNUMBER_COL & ccboFirmnumber.Text.ToString.Trim)
                .Add(CLDFORORCHANGE_COL & leexchange.Text.ToString.Trim)
                .Add(CLDCUSTOPARTICIPANT_CODE & ctxtparticipantcode.Text.ToString.Trim)
                .Add(CLDCUSTOTERMINALCODE & ctxtterminalcode.Text.ToString.Trim)
                .Add(CLDCUSTODIAN_CODE & ctxtcustodiancode.Text.ToString.Trim)
                .Add(CLDCUSTODIAN_INSTITUTION & ctxtcustinstitution.Text.ToString.Trim)
                .Add(CLDENTRYTYPE_COL & Cmb_AddType)
            End With
            Message_Param = CClsCommon.Add("LDCustodianMstr", arrAddMode_arguments, Str_LoginUser, Str_LoginTerminal, Arr_LoginFirm(0), 1L)
            ' The first two characters of the result hold the status code. On failure the text
            ' from index 7 is shown, and on success the text from index 2. A result shorter than
            ' two characters throws and goes to ErrorHandler.
            If Message_Param.Substring(0, 2) <> CMID_RECORDADDEDSUCCESS Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Message_Param.Substring(7), CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim confirm As Windows.Forms.DialogResult
            confirm = DevExpress.XtraEditors.XtraMessageBox.Show(Message_Param.Substring(2), CLD_MSGCAPTION & Me.Text, Windows.Forms.MessageBoxButtons.OK)
            ' These stored values pick the branch in __FetchInitializeForm. Empty means the detail
            ' comes from the navigator row. Otherwise the exchange text and participant code
            ' become the index and participant type arguments of FillCustodianDetailAfterQuery.
            StrStoreFirmnumberfromquery = ""
            If Cmb_AddType <> CADVSEARCH Then
                StrStoreFirmnumberfromquery = leexchange.Text.ToString.Trim
                StrStoreParticipantcodefromquery = ctxtparticipantcode.Text.ToString.Trim
            End If
            Call __FetchInitializeForm()
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try

    End Sub

    Private Sub __FetchInitializeForm()
        Try
            Cmb_AddType = ""
            ' The form returns to browse mode with cleared, disabled controls. Save is disabled
            ' and every other toolbar item, matched by tag, is enabled.
            ccHolds.LD_ClearControls(Me)
            ccHolds.LD_EnableChange(Me, False)

            For Each item In Me.brMainMenu.Items
                If (item.tag() = CLD_SAVECLICK) Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next item

            ' The navigator position is saved before the reload and restored after it, so the user
            ' stays on the same record number.
            Decposition = dnFillDisplay.Position
            Call FillAllcclick()
            Call FillGridCustodian()


            dnFillDisplay.Position = Decposition
            dnFillDisplay.Enabled = True
            If StrStoreFirmnumberfromquery = "" Then
                If dtFillClick.Rows.Count > 0 Then
                    ' Columns 0, 1 and 2 of the current dtFillClick row are passed as firm number,
                    ' custodian index and participant type. A restored position past the last row
                    ' throws and goes to ErrorHandler.
                    Call FillCustodianDetailAfterQuery(dtFillClick.Rows(dnFillDisplay.Position).Item(0).ToString, dtFillClick.Rows(dnFillDisplay.Position).Item(1).ToString, dtFillClick.Rows(dnFillDisplay.Position).Item(2).ToString)
                End If
            Else
                ' cclickvalue supplies the firm number, and the two values stored by
                ' __fetchSaveClick supply the index and participant type.
                Call FillCustodianDetailAfterQuery(cclickvalue, StrStoreFirmnumberfromquery, StrStoreParticipantcodefromquery)
            End If
            ccboFirmnumber.Visible = False
            Me.grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
