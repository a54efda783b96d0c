' Loads approved LD records into three read-only grids and lets the user mark every row of a
' transmit grid at once. Each loader builds an Oracle query filtered by the account type chosen in
' leAcctType. In "ENCRYPT" mode it tags, logs and encrypts that query, then fetches a DataTable
' through modCommon.FillDataSet and binds the table's default view to its grid. Choosing an
' account type locks the selector and enables Refresh, and Refresh clears every grid and unlocks
' the selector again. Exit re-enables the transmit menu items, records the action and closes the
' form. Option Compare Text makes the string tests here, such as the SqlMode check and the
' empty-text check, case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen
Imports Renci.SshNet.Common
Imports DevExpress.Utils
Imports Renci.SshNet
Imports LdSchil
Imports CCMService.Common

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private LD As LDcommonFunctions
    ''' <summary>
    ''' Set to True only when the user confirms exit.
    ''' </summary>
    Dim val7 As Boolean
    ''' <summary>
    ''' Last tables fetched for the back-office, CDSL and NSDL grids, in that order; exit clears
    ''' them, Refresh does not.
    ''' </summary>
    Dim dt16, dt15, dt14 As DataTable
    ''' <summary>
    ''' ls_str_req_id receives the random text appended to encrypted queries; ls_str_Cust_id is only
    ''' cleared, on Refresh.
    ''' </summary>
    Dim ls_str_Cust_id, ls_str_req_id As String

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Answering No leaves the form, menus and cached tables exactly as they were.
        If (DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to exit?", "CCM : " & Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
            val7 = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .Transmit.Enabled = True
                ' Recorded after the menu items are re-enabled, against the Transmit menu item.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.Transmit)

            End With
            frmMain.BtnTransmit.Enabled = True
            ' Releases the cached tables and helper before closing so nothing keeps the last
            ' results alive.
            dt16 = Nothing : dt15 = Nothing : dt14 = Nothing
            LD = Nothing
            Me.Close()
        End If
    End Sub

    Private Sub LOadLDBackOffice()
        Dim qr As String = ""
        Dim str As String
        str = ""
        str = str & "SELECT DISTINCT v.request_id" & vbCrLf
        str = str & ", r.acct_type" & vbCrLf & ", r.authstatus," & vbCrLf
        str = str & "     NVL (w.plan_code, ' ') Plan_Code," & vbCrLf
        str = str & "     v.sp_sch_cat_cd Schem_Category_Code," & vbCrLf
        str = str & "     v.sp_prod_cd," & vbCrLf
        str = str & "     v.scrambled_sp_acc_num Account_Number," & vbCrLf
        str = str & "     v.fr_date," & vbCrLf & "     v.to_date," & vbCrLf
        str = str & "     r.Customer_ID Customer_ID, r.cust_id gwsp_cust_id, z.cust_full_nm, '*' row_typ" & vbCrLf
        ' Old-style Oracle joins; each (+) marks the optional side of an outer join, so a pool row
        ' is kept even when it has no corpus or customer-detail match.
        str = str & "FROM v_pool_Sch_View v, req_master r, corpus_master c, corpus_master_det d," & vbCrLf & "     v_business_partner_cust_details z, LODSCHEMA.""CCM_LV_Plan_Department_Macro"" W" & vbCrLf
        str = str & "WHERE v.sp_prod_cat_cd       = 'LD'" & vbCrLf & "AND v.req_id                 = r.req_id" & vbCrLf & "AND v.corpus_master_id       = c.corpus_master_id(+)" & vbCrLf & "AND c.corpus_master_id       = d.corpus_master_id(+)" & vbCrLf
        str = str & "AND r.cust_id                = z.bnfcry_pin_card_id(+)" & vbCrLf & "AND v.authstatus             = 'A'" & vbCrLf & "AND SP_SCH_CAT_CD            = 'SA'" & vbCrLf
        ' ItemIndex is zero-based, so the third list entry (index 2) filters on acct_type = 3;
        ' with nothing selected, index -1 gives 0.
        str = str & "AND r.acct_type              = " & (leAcctType.ItemIndex + 1)
        str = str & " Order By Account_Number"
        ' In encrypted mode a Rnd() value is appended as a trailing "--" SQL comment, which varies
        ' the text without changing the result. The plain text is logged before encryption and the
        ' ciphertext after.
        If modCommon.SqlMode = "ENCRYPT" Then
            ls_str_req_id = CStr(Rnd())
            str = str & " -- " & ls_str_req_id
            Logger.WriteLog(LogCategory.Query, "SQL : " & str)
            str = CommonCryptoEngine.EncryptSql(str, "SQL_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Query, "Encrypted SQL : " & str)
        End If
        ' If FillDataSet returns Nothing, the grid keeps whatever it was showing before.
        dt16 = modCommon.FillDataSet(str, modCommon.SqlMode)
        If dt16 IsNot Nothing Then
            GrConLDBackOffice.DataSource = dt16.DefaultView
            ' Rows are view-only here, and column lengths are adjusted once the data is bound.
            GrVwLDBackOffice.OptionsBehavior.Editable = False
            modCommon.AdjustMaxlength(GrVwLDBackOffice)
        End If
    End Sub

    ''' <summary>
    ''' Reads from Ccm_Sch_nse_Prd_Rates rather than the pool view, with no 'SA' category filter.
    ''' The IN subquery keeps only rows whose category, business code and val_Date match the latest
    ''' val_Date for that pair in CCM_Macro_Par_Mapping.
    ''' </summary>
    Private Sub LOadLDCDSL()
        Dim str As String
        Dim qr As String = ""
        str = ""
        str = str & "SELECT distinct v.request_id Request_Id," & vbCrLf & "     r.acct_type Acct_Type," & vbCrLf
        str = str & "     v.sp_sch_cat_cd Schem_Category_Code," & vbCrLf & "     v.sp_prod_cd Product_Code," & vbCrLf
        str = str & "     v.scrambled_sp_acc_num Account_Number," & vbCrLf & "     v.sp_prod_cd Business_Code," & vbCrLf & "     v.fr_date From_Date," & vbCrLf
        str = str & "     v.to_Date,NVL (r.CUSTOMER_ID, ' ') Customer_ID,r.cust_id gwsp_cust_id,z.cust_full_nm Customer_Name," & "     '*' Row_Type" & vbCrLf
        str = str & " FROM Ccm_Sch_nse_Prd_Rates v,corpus_master c,corpus_master_det d ," & vbCrLf
        str = str & "     req_master r, v_business_partner_cust_details z" & vbCrLf
        str = str & "WHERE r.cust_id = z.bnfcry_pin_card_id(+) " & vbCrLf & "AND v.req_id = r.req_id" & vbCrLf
        str = str & "AND v.corpus_master_id=c.corpus_master_id(+)" & vbCrLf & "AND c.corpus_master_id = d.corpus_master_id(+)" & vbCrLf
        str = str & "AND r.acct_type = " & (leAcctType.ItemIndex + 1)
        str = str & vbCrLf & "And v.sp_prod_cat_cd       = 'LD'" & vbCrLf
        str = str & "AND v.authstatus           = 'A'" & vbCrLf
        str = str & "AND (Schem_Category_Code, Business_Code, val_Date) IN" & vbCrLf
        str = str & " (select Schem_Category_Code, Business_Code, Max(val_Date) val_Date" & vbCrLf
        str = str & " from CCM_Macro_Par_Mapping W2" & vbCrLf & "    group by Schem_Category_Code, Business_Code)" & vbCrLf
        str = str & " Order By Account_Number"
        If modCommon.SqlMode = "ENCRYPT" Then
            ls_str_req_id = CStr(Rnd())
            str = str & " -- " & ls_str_req_id
            Logger.WriteLog(LogCategory.Query, "SQL : " & str)
            str = CommonCryptoEngine.EncryptSql(str, "SQL_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Query, "Encrypted SQL : " & str)
        End If
        dt15 = modCommon.FillDataSet(str, modCommon.SqlMode)
        If dt15 IsNot Nothing Then
            GrConLDCDSL.DataSource = dt15.DefaultView
            GrVwLDCDSL.OptionsBehavior.Editable = False
            modCommon.AdjustMaxlength(GrVwLDCDSL)
        End If
    End Sub

    ''' <summary>
    ''' Same query as the CDSL loader, plus the sp_sch_cat_cd = 'SA' restriction, and its result
    ''' goes to the NSDL grid.
    ''' </summary>
    Private Sub LOadLDNSDL()
        Dim str As String
        Dim qr As String = ""
        str = ""
        str = str & "SELECT  distinct v.request_id Request_Id," & vbCrLf & "     r.acct_type Acct_Type," & vbCrLf
        str = str & "     v.sp_sch_cat_cd Schem_Category_Code," & vbCrLf & "     v.sp_prod_cd Product_Code," & vbCrLf
        str = str & "     v.scrambled_sp_acc_num Account_Number," & vbCrLf & "     v.sp_prod_cd Business_Code," & vbCrLf
        str = str & "     v.fr_date From_Date," & vbCrLf
        str = str & "     v.to_Date,NVL (r.CUSTOMER_ID, ' ') Customer_ID,r.cust_id gwsp_cust_id,z.cust_full_nm Customer_Name," & "     '*' Row_Type" & vbCrLf
        str = str & " FROM ccm_sch_nse_prd_rates v,corpus_master c,corpus_master_det d, " & vbCrLf
        str = str & "     req_master r, v_business_partner_cust_details z " & vbCrLf
        str = str & "WHERE r.cust_id = z.bnfcry_pin_card_id(+) " & vbCrLf & "AND v.req_id = r.req_id" & vbCrLf
        str = str & "AND v.corpus_master_id=c.corpus_master_id(+) " & vbCrLf & "AND c.corpus_master_id = d.corpus_master_id(+)" & vbCrLf
        str = str & "AND r.acct_type = " & (leAcctType.ItemIndex + 1)
        str = str & vbCrLf & "And v.sp_prod_cat_cd       = 'LD'" & vbCrLf
        str = str & "AND v.authstatus        = 'A'" & vbCrLf
        str = str & "and V.sp_sch_cat_cd     = 'SA'" & vbCrLf
        str = str & "AND (Schem_Category_Code, Business_Code, val_Date) IN " & vbCrLf
        str = str & " (select Schem_Category_Code, Business_Code, Max(val_Date) val_Date " & vbCrLf
        str = str & " from CCM_Macro_Par_Mapping W2 " & vbCrLf
        str = str & "    group by Schem_Category_Code, Business_Code)" & vbCrLf & " Order By  Account_Number "
        If modCommon.SqlMode = "ENCRYPT" Then
            ls_str_req_id = CStr(Rnd())
            str = str & " -- " & ls_str_req_id
            Logger.WriteLog(LogCategory.Query, "SQL : " & str)
            str = CommonCryptoEngine.EncryptSql(str, "SQL_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Query, "Encrypted SQL : " & str)
        End If
        dt14 = modCommon.FillDataSet(str, modCommon.SqlMode)
        If dt14 IsNot Nothing Then
            GrConLDNSDL.DataSource = dt14.DefaultView
            GrVwLDNSDL.OptionsBehavior.Editable = False
            modCommon.AdjustMaxlength(GrVwLDNSDL)
        End If
    End Sub

    Private Sub nchkTransmitAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles nchkTransmitAll.CheckStateChanged
        Dim i As Integer = 0
        ' On an empty grid, unchecking does nothing. Checking shows the message and then resets
        ' the box, which raises this handler again; that second call leaves at the Not Checked
        ' test.
        If grVwTransmit.RowCount = 0 Then
            If Not nchkTransmitAll.Checked Then Exit Sub
            Dim drg As System.Windows.Forms.DialogResult = XtraMessageBox.Show("No records found.", "CCM : " & Text, System.Windows.Forms.MessageBoxButtons.OK)

            nchkTransmitAll.Checked = False
            Exit Sub
        Else
            ' mncount is reset on every state change, and only the marking branch increments it.
            ' Clearing all leaves the label at 0, while marking 25 rows shows "Records
            ' Transmitted : 25".
            mncount = 0

            With grVwTransmit
                If nchkTransmitAll.CheckState = CheckState.Checked Then
                    ' Marks every row for transmission: Transmit = 1, a pending status, and
                    ' today's date as day, abbreviated month and two-digit year.
                    For i = 0 To .RowCount - 1
                        .SetRowCellValue(i, "Transmit", 1)
                        .SetRowCellValue(i, "Transmission_status", "Pending for Transmition")
                        .SetRowCellValue(i, "Sys_dttm", Format(Now, "dd-MMM-yy"))
                        mncount += 1
                    Next i
                Else
                    ' Unmarking reverses all three cells, blanking the status and date.
                    For i = 0 To .RowCount - 1
                        .SetRowCellValue(i, "Transmit", 0)
                        .SetRowCellValue(i, "Transmission_status", "")
                        .SetRowCellValue(i, "Sys_dttm", "")
                    Next
                End If
            End With
            ' Shown for both branches, so it reads the count just built.
            lblRecordsTransmitted.Text = "Records Transmitted : " & mncount
        End If

    End Sub

    ''' <summary>
    ''' Clears all four grid bindings but keeps dt14 to dt16. It returns the form to its starting
    ''' state: the selector is enabled and focused, Save, Excel and JV transfer are disabled, and
    ''' only Exit stays available.
    ''' </summary>
    Private Sub cmdRefresh_Click()
        If (DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to refresh?", "CCM : " & Text, System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes) Then
            nchkTransmitAll.Enabled = True
            GrConLDBackOffice.DataSource = Nothing
            GrConLDCDSL.DataSource = Nothing
            GrConLDNSDL.DataSource = Nothing
            grConTransmit.DataSource = Nothing

            ls_str_Cust_id = ""
            leAcctType.Enabled = True
            leAcctType.Focus()
            cmdRefresh.Enabled = False
            cmdSave.Enabled = False
            cmdExcel.Enabled = False

            cmdExit.Enabled = True
            cmdJvTransfer.Enabled = False
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Once an account type has text, the selector locks so the type cannot change until Refresh,
    ''' which becomes the only action enabled. With empty text nothing changes and validation is not
    ''' cancelled.
    ''' </summary>
    Private Sub leAcctType_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leAcctType.Validating
        If leAcctType.Text <> "" Then
            cmdRefresh.Enabled = True
            cmdSave.Enabled = False
            cmdExcel.Enabled = False
            leAcctType.Enabled = False
            cmdJvTransfer.Enabled = False
            Exit Sub
        End If
    End Sub

End Class
