' Refreshes the verify/unverify screen for one account type by loading four grids. The main grid
' lists client accounts with an editable status column. Three read-only grids show 'BO'
' institution records, split by their load status. Each query is written in either Oracle or the
' other database's dialect and may be tagged with a random key and encrypted before going to
' objGfun.RetriveBySql. Results are kept in the form-level tables dt, dtBckOff, dtCmss and
' dtLdNSDL, and Form_Purpose decides the active flag used throughout. Option Compare Text makes
' every string comparison here case-insensitive.
Option Compare Text

Partial Public Class frmClientUnverify

    Private Sub cmdRefresh_Click(ByVal EventSender As System.Object, ByVal EventArgs As System.EventArgs) Handles cmdRefresh.Click
        Dim strQuery, strRowCount As String
        ' Stops on the placeholder entry; because of Option Compare Text, "--select--" in any
        ' casing is also caught. Focus goes back to the lookup so the user can pick a type.
        If leAcctType.Text = "--Select--" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Account Type", "CCMS VERIFY" & Me.Text, MessageBoxButtons.OK)
            leAcctType.Enabled = True
            leAcctType.Focus()
            Exit Sub
        Else
            ' The action is only audited once a real account type is chosen, so an attempt
            ' rejected by the guard above leaves no audit entry.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, My.Forms.frmMDIMain.mnuClientUnverify)

            If GV_DATABASE_TYPE = modDatabase.Database.Oracle Then
                ' The filter compares the joined "code-description" text with the lookup's
                ' EditValue. Oracle joins strings with ||, while the other branch uses +. Quotes
                ' are doubled so a value like O'Neil becomes O''Neil and stays inside the literal.
                ' The active flag is 'Y' when the form's purpose is VerifyToUnverify and 'N' for
                ' any other purpose.
                strQuery = "select CCM_CLINT_ACCT_LEDGER, CCM_CLINT_ACCT_NAME, CCM_CLINTDDEA_UN_STUS_CODE from ccms_clntddea_hist,ccms_acct_type_mstr where CCM_ACCT_TYPE_CODE=CCM_CLINT_ACCT_TYPE " & vbCrLf & _
                    "and CCM_ACCT_IS_ACTIVE='" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & "' and CCM_ACCT_TYPE_CODE||'-'||CCM_ACCT_TYPE_DESC='" & Replace(Convert.ToString(leAcctType.EditValue), "'", "''") & "'" & _
                    " and CCM_ACCT_CTGRY ='C'" & " order by CCM_CLINT_ACCT_LEDGER"
            Else
                strQuery = "select CCM_CLINT_ACCT_LEDGER, CCM_CLINT_ACCT_NAME, CCM_CLINTDDEA_UN_STUS_CODE from ccms_clntddea_hist,ccms_acct_type_mstr where CCM_ACCT_TYPE_CODE=CCM_CLINT_ACCT_TYPE and CCM_ACCT_CTGRY ='C' " & vbCrLf & _
                    "and CCM_ACCT_IS_ACTIVE='" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & "' and CCM_ACCT_TYPE_CODE+'-'+CCM_ACCT_TYPE_DESC='" & Replace(Convert.ToString(leAcctType.EditValue), "'", "''") & "'" & _
                    " order by CCM_CLINT_ACCT_LEDGER"
            End If
            '===============To Encrypt Select Query====================================================================================================
            If GV_ENCRYPTED_SELECT = 1 Then
                ' Rnd returns a Single in [0,1), so the tag is text such as "0.7055475" appended
                ' after '#'. GV_QUERY_KEY is shared and overwritten by each of the four queries in
                ' this handler, so only the last key remains afterwards. The query is logged as
                ' plain text before it is encrypted.
                GV_QUERY_KEY = CStr(Rnd())
                strQuery = strQuery & "#" & GV_QUERY_KEY
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-before  " & strQuery)
                strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-After  " & strQuery)
            End If

            ' The encryption flag is passed along, so RetriveBySql receives the same 0/1 setting
            ' that decided whether strQuery was encrypted.
            dt = objGfun.RetriveBySql(strQuery, GV_CONNECTION_STRING, LocalDatabaseCode, GV_DB_DETAILS(0), strRowCount, GV_ENCRYPTED_SELECT)

            If dt IsNot Nothing Then

                ' Nothing and an empty table are handled separately, but both end with the grid
                ' unbound.
                If dt.Rows.Count > 0 Then


                    ' The column indexes below assume the query's field order: 0 is the ledger, 1
                    ' is the name and 2 is CCM_CLINTDDEA_UN_STUS_CODE. BeginUpdate/EndUpdate batch
                    ' the option changes into a single repaint.
                    grConUnVerifyClient.DataSource = dt.DefaultView
                    grConUnVerifyClient.BeginUpdate()
                    With grVwUnVerifyClient
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).OptionsColumn.AllowEdit = False
                        ' Only the status code column stays editable, because that is the value
                        ' the user changes on this screen.
                        .Columns(2).OptionsColumn.AllowEdit = True
                        .ShowFindPanel()
                        .OptionsMenu.EnableColumnMenu = True
                    End With
                    With grVwUnVerifyClient.OptionsCustomization
                        .AllowColumnMoving = False
                        .AllowSort = True
                        .AllowFilter = True
                        .AllowGroup = True
                    End With
                    Dim intControls As Integer
                    ' Every column's filter drop-down becomes a checked list, so several values
                    ' can be ticked at once.
                    For intControls = 0 To grVwUnVerifyClient.Columns.Count - 1
                        grVwUnVerifyClient.Columns(intControls).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next
                    With grVwUnVerifyClient.OptionsSelection
                        .MultiSelect = True
                        .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                    End With
                    grVwUnVerifyClient.OptionsView.ShowAutoFilterRow = True
                    grConUnVerifyClient.EndUpdate()
                Else
                    ' With no rows, the grid is cleared so no earlier account type's data stays
                    ' visible.
                    leAcctType.Enabled = True
                    leAcctType.Focus()
                    grConUnVerifyClient.DataSource = Nothing
                End If
                leAcctType.Enabled = True
                leAcctType.Focus()
            Else
                grConUnVerifyClient.DataSource = Nothing
            End If

            ' A Nothing result counts as "0". Both labels show the same loaded row count, and
            ' mncount is reset alongside them.
            Dim strCount As String = If(dt IsNot Nothing, dt.Rows.Count.ToString(), "0")
            lblRecordstoUnVerify.Text = "No.Of Records to be Verified/UnVerified : " & strCount
            lblRecordsUnVerified.Text = "No.Of Records Verified/UnVerified : " & strCount
            mncount = 0

            ' Refresh is disabled once data is loaded, while Save, Excel and Exit become
            ' available.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            cmdExcel.Enabled = True
            cmdExit.Enabled = True
            If GV_DATABASE_TYPE = modDatabase.Database.Oracle Then
                ' Picks the account type row by position. ItemIndex is 0-based and
                ' ccm_accttype_order is compared as 1-based, so the third list entry (index 2)
                ' matches order 3. This relies on the lookup list being in the same order as
                ' ccm_accttype_order.
                strQuery = "select CCM_ACCT_TYPE_CODE|| '-' ||CCM_ACCT_TYPE_DESC from ccms_acct_type_mstr where CCM_ACCT_IS_ACTIVE = '" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & "'" & _
                    " and CCM_ACCT_CTGRY ='C'" & _
                    " and ccm_accttype_order=" & leAcctType.ItemIndex + 1 & " order by CCM_ACCT_TYPE_CODE"
            Else
                strQuery = "select CCM_ACCT_TYPE_CODE+ '-' +CCM_ACCT_TYPE_DESC from ccms_acct_type_mstr where CCM_ACCT_IS_ACTIVE = '" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & "'" & _
                    " and CCM_ACCT_CTGRY ='C'" & _
                    " and ccm_accttype_order=" & leAcctType.ItemIndex + 1 & " order by CCM_ACCT_TYPE_CODE"
            End If

            '===============To Encrypt Select Query====================================================================================================
            If GV_ENCRYPTED_SELECT = 1 Then
                GV_QUERY_KEY = CStr(Rnd())
                strQuery = strQuery & "#" & GV_QUERY_KEY
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-before  " & strQuery)
                strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-After  " & strQuery)
            End If
            ' Unlike the main grid, this grid is only rebound and configured when rows come back.
            ' On Nothing or zero rows its DataSource is not changed.
            dtBckOff = objGfun.RetriveBySql(strQuery, GV_CONNECTION_STRING, LocalDatabaseCode, GV_DB_DETAILS(0), strRowCount, GV_ENCRYPTED_SELECT)
            If dtBckOff IsNot Nothing Then
                If dtBckOff.Rows.Count > 0 Then
                    GrConLdBackOffice.DataSource = dtBckOff.DefaultView
                    With GrVwLdBackOffice
                        ' Editing is turned off for the whole view, so sorting, filtering and
                        ' grouping are the only ways to interact with it.
                        .OptionsBehavior.Editable = False
                    End With
                    With GrVwLdBackOffice.OptionsCustomization
                        .AllowColumnMoving = False
                        .AllowSort = True
                        .AllowFilter = True
                        .AllowGroup = True
                    End With

                    Dim intControls As Integer
                    For intControls = 0 To GrVwLdBackOffice.Columns.Count - 1
                        GrVwLdBackOffice.Columns(intControls).OptionsFilter.AllowFilter = True
                    Next
                    For intControls = 0 To GrVwLdBackOffice.Columns.Count - 1
                        GrVwLdBackOffice.Columns(intControls).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next
                    With GrVwLdBackOffice.OptionsSelection
                        .MultiSelect = True
                        .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                    End With
                    GrVwLdBackOffice.OptionsView.ShowAutoFilterRow = True
                    GrVwLdBackOffice.OptionsMenu.EnableColumnMenu = True

                End If
            End If

            If GV_DATABASE_TYPE = modDatabase.Database.Oracle Then
                ' Selects records whose institution status and load status are both 'BO' and whose
                ' unverify status is not 'Y'. The timestamp comes back as text with milliseconds,
                ' and the two dialects format it differently. Oracle uses 'dd-Mon-yyyy
                ' HH24:MI:ss.FF3'. Style 121 gives yyyy-mm-dd hh:mi:ss.mmm, which is exactly 23
                ' characters and fits varchar(23).
                strQuery = "select CCM_CLINT_ACCT_LEDGER, CCM_CLINT_ACCT_NAME, to_char(CCM_CLINTDDEA_INSTTN_TIMESTMP,'dd-Mon-yyyy HH24:MI:ss.FF3') CCM_CLINTDDEA_INSTTN_TIMESTMP from " & _
                    "ccms_clntddea_hist,ccms_acct_type_mstr where CCM_ACCT_TYPE_CODE=CCM_CLINT_ACCT_TYPE and CCM_ACCT_IS_ACTIVE='" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & _
                    "' and ccm_accttype_order=" & leAcctType.ItemIndex + 1 & _
                    " and CCM_CLINTDDEA_INSTTN_STUS_CODE='BO' and ccm_clintddea_ldnsdl_stus='BO' and CCM_CLINTDDEA_UN_STUS_CODE<>'Y'" & _
                    " order by CCM_CLINT_ACCT_LEDGER"
            Else
                strQuery = "select CCM_CLINT_ACCT_LEDGER, CCM_CLINT_ACCT_NAME, convert(varchar(23),CCM_CLINTDDEA_INSTTN_TIMESTMP,121) CCM_CLINTDDEA_INSTTN_TIMESTMP from " & _
                    "ccms_clntddea_hist,ccms_acct_type_mstr where CCM_ACCT_TYPE_CODE=CCM_CLINT_ACCT_TYPE and CCM_ACCT_IS_ACTIVE='" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & _
                    "' and ccm_accttype_order=" & leAcctType.ItemIndex + 1 & _
                    " and CCM_CLINTDDEA_INSTTN_STUS_CODE='BO' and ccm_clintddea_ldnsdl_stus='BO' and CCM_CLINTDDEA_UN_STUS_CODE<>'Y'" & _
                    " order by CCM_CLINT_ACCT_LEDGER"
            End If
            '===============To Encrypt Select Query====================================================================================================
            If GV_ENCRYPTED_SELECT = 1 Then
                GV_QUERY_KEY = CStr(Rnd())
                strQuery = strQuery & "#" & GV_QUERY_KEY
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-before  " & strQuery)
                strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-After  " & strQuery)
            End If
            ' Same load, bind and configure pattern as the previous grid, applied to the table
            ' dtCmss.
            dtCmss = objGfun.RetriveBySql(strQuery, GV_CONNECTION_STRING, LocalDatabaseCode, GV_DB_DETAILS(0), strRowCount, GV_ENCRYPTED_SELECT)
            If dtCmss IsNot Nothing Then
                If dtCmss.Rows.Count > 0 Then
                    GrConLdCDSL.DataSource = dtCmss.DefaultView
                    With GrVwLdCDSL
                        .OptionsBehavior.Editable = False
                    End With
                    With GrVwLdCDSL.OptionsCustomization
                        .AllowColumnMoving = False
                        .AllowSort = True
                        .AllowFilter = True
                        .AllowGroup = True
                    End With
                    Dim intControls As Integer
                    For intControls = 0 To GrVwLdCDSL.Columns.Count - 1
                        GrVwLdCDSL.Columns(intControls).OptionsFilter.AllowFilter = True
                    Next
                    For intControls = 0 To GrVwLdCDSL.Columns.Count - 1
                        GrVwLdCDSL.Columns(intControls).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next
                    With GrVwLdCDSL.OptionsSelection
                        .MultiSelect = True
                        .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                    End With
                    GrVwLdCDSL.OptionsView.ShowAutoFilterRow = True
                    GrVwLdCDSL.OptionsMenu.EnableColumnMenu = True

                End If
            End If


            If GV_DATABASE_TYPE = modDatabase.Database.Oracle Then
                ' This query matches the previous one except that load status must differ from
                ' 'BO', so the two grids split the 'BO' institution rows between them. Under SQL
                ' rules, a NULL load status or unverify status makes the <> test not true, so such
                ' rows appear in neither grid.
                strQuery = "select CCM_CLINT_ACCT_LEDGER, CCM_CLINT_ACCT_NAME, to_char(CCM_CLINTDDEA_INSTTN_TIMESTMP,'dd-Mon-yyyy HH24:MI:ss.FF3') CCM_CLINTDDEA_INSTTN_TIMESTMP from " & _
                    "ccms_clntddea_hist,ccms_acct_type_mstr where CCM_ACCT_TYPE_CODE=CCM_CLINT_ACCT_TYPE and CCM_ACCT_IS_ACTIVE='" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & _
                    "' and ccm_accttype_order=" & leAcctType.ItemIndex + 1 & _
                    " and CCM_CLINTDDEA_INSTTN_STUS_CODE='BO' and ccm_clintddea_ldnsdl_stus<>'BO' and CCM_CLINTDDEA_UN_STUS_CODE<>'Y'" & _
                    " order by CCM_CLINT_ACCT_LEDGER"
            Else
                strQuery = "select CCM_CLINT_ACCT_LEDGER, CCM_CLINT_ACCT_NAME, convert(varchar(23),CCM_CLINTDDEA_INSTTN_TIMESTMP,121) CCM_CLINTDDEA_INSTTN_TIMESTMP from " & _
                    "ccms_clntddea_hist,ccms_acct_type_mstr where CCM_ACCT_TYPE_CODE=CCM_CLINT_ACCT_TYPE and CCM_ACCT_IS_ACTIVE='" & IIf(Form_Purpose.Equals(FormPurpose.VerifyToUnverify), "Y", "N") & _
                    "' and ccm_accttype_order=" & leAcctType.ItemIndex + 1 & _
                    " and CCM_CLINTDDEA_INSTTN_STUS_CODE='BO'" & _
                    " and ccm_clintddea_ldnsdl_stus<>'BO'" & _
                    " and CCM_CLINTDDEA_UN_STUS_CODE<>'Y'" & _
                    " order by CCM_CLINT_ACCT_LEDGER"
            End If
            '===============To Encrypt Select Query====================================================================================================
            If GV_ENCRYPTED_SELECT = 1 Then
                GV_QUERY_KEY = CStr(Rnd())
                strQuery = strQuery & "#" & GV_QUERY_KEY
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-before  " & strQuery)
                strQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Status, "Encrypted Query-After  " & strQuery)
            End If
            dtLdNSDL = objGfun.RetriveBySql(strQuery, GV_CONNECTION_STRING, LocalDatabaseCode, GV_DB_DETAILS(0), strRowCount, GV_ENCRYPTED_SELECT)
            If dtLdNSDL IsNot Nothing Then
                If dtLdNSDL.Rows.Count > 0 Then
                    ' The grid control here is GrConLdNSDL, but its view field is named
                    ' grVwLDNSDL. Both names must be kept in step if either is renamed.
                    GrConLdNSDL.DataSource = dtLdNSDL.DefaultView
                    With grVwLDNSDL
                        .OptionsBehavior.Editable = False
                    End With
                    With grVwLDNSDL.OptionsCustomization
                        .AllowColumnMoving = False
                        .AllowSort = True
                        .AllowFilter = True
                        .AllowGroup = True
                    End With
                    Dim intControls As Integer
                    ' One loop sets both filter options per column, where the two grids above use
                    ' two separate loops.
                    For intControls = 0 To grVwLDNSDL.Columns.Count - 1
                        grVwLDNSDL.Columns(intControls).OptionsFilter.AllowFilter = True
                        grVwLDNSDL.Columns(intControls).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                    Next
                    With grVwLDNSDL.OptionsSelection
                        .MultiSelect = True
                        .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                    End With
                    grVwLDNSDL.OptionsView.ShowAutoFilterRow = True
                    grVwLDNSDL.OptionsMenu.EnableColumnMenu = True
                End If
            End If

            ' strPreviousTab is set to this type-name string just before Form_Purpose_Color runs
            ' after all grids are loaded.
            strPreviousTab = "System.Windows.Forms.CheckBox"
            Call Form_Purpose_Color()

            ' Data_Iss(16) is compared as text, and Option Compare Text lets "true" in any casing
            ' match. The caption change only applies when the main grid has a CCM_CLINT_ACCT_NAME
            ' column.
            If Data_Iss(16) = "True" Then
                grVwUnVerifyClient.Columns.Item("CCM_CLINT_ACCT_NAME").Caption = "Unverify Accounts Name"
            End If


        End If

    End Sub
End Class
