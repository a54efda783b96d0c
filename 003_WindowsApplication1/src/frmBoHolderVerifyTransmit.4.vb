' Loads the records whose UPDT_STAT_ID is 5 into four grids: a main verification list plus three
' detail views. The main query can be narrowed by maker; the other three can be narrowed by an
' update-date range. For a DEL-Maker user, each statement gets an extra Transfer_Bo_Id clause
' holding a fresh Rnd value, is logged, and is encrypted before it is run. With Option Compare
' Text, string comparisons here ignore case, so "del-maker" or "transfer" match too.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs four queries in a fixed order. Each result table is kept in its own field
    ''' (tblVerifyAll, tblVerifyAllEntity, tblVerifyAllPersonCorporate, tblVerifyAllSuppleSoletec)
    ''' and bound to its own grid. The method then resets the mark counter and button states. A
    ''' Nothing or empty result leaves that grid empty or unchanged and does not stop the later
    ''' queries.
    ''' </summary>
    Private Sub UltraButton1_Click()
        Dim sSQL As String = ""
        sSQL = ""
        ' Oracle syntax (||, Decode, NVL). CLIENT_NAME is the English and Bangla names joined with
        ' no separator.
        sSQL &= " SELECT A.BO_ID, A.CLIENT_NAME || A.NAME_IN_BANGLA AS CLIENT_NAME" + vbCrLf
        sSQL &= " , Decode(A.BOX_ACCNT_NAME, '', A.CLIENT_NAME||A.NAME_IN_BANGLA, A.BOX_ACCNT_NAME) AS BOX_ACCNT_NAME, A.BO_OLD_ID, A.CONV_ACC_NO, E.SBU_DESC, A.NATIONAL_ID, COUNTER_ACCNT, "
        sSQL &= " COUNTER_NAME, " + vbCrLf
        ' Status codes DEL and ACT are spelled out, and any other code passes through unchanged.
        ' PRIVILEGE is computed per row from the maker and verifier ids. A value of 2 later
        ' triggers a per-row verifier lookup.
        sSQL &= " CASE WHEN A.BO_ACC_STATUS = 'DEL' THEN 'DELETED' WHEN A.BO_ACC_STATUS = 'ACT' THEN 'ACTIVE' ELSE A.BO_ACC_STATUS END BO_ACC_STATUS, A.INSERT_DATE, A.VERIFY_DATE, D.DP_IS_CURRENT_USER_MKR (A.MAKER_ID, A.VERIFIER_ID) AS PRIVILEGE, "
        ' The maker id becomes a full name only when it differs from the current user's value. The
        ' current user sees their own raw id.
        sSQL &= " CASE WHEN A.MAKER_ID <>  D.DP_GET_CURENT_USER THEN IMS.DP_GET_USER_FULL_NAME(A.MAKER_ID) ELSE A.MAKER_ID END MAKER " + vbCrLf
        ' A null verifier is turned into ' ' for comparison. When that blank differs from the
        ' current user, the inner CASE returns the original null, so unverified rows show an empty
        ' VERIFIER.
        sSQL &= " ,   CASE WHEN nvl(A.VERIFIER_ID,' ') <> D.DP_GET_CURENT_USER THEN CASE WHEN nvl(A.VERIFIER_ID,' ') <> ' ' THEN IMS.DP_GET_USER_FULL_NAME(A.VERIFIER_ID) ELSE A.VERIFIER_ID END" + vbCrLf
        sSQL &= " ELSE nvl(A.VERIFIER_ID,' ') END VERIFIER" + vbCrLf
        sSQL &= " , A.CONV_ACC_NAME, A.CCD_TYPE, A.DEL_COMMENT" + vbCrLf
        ' REC_CREATE_DT comes from the log rows for this BO in DP_BO_MST. For BO_ID 1201 these are
        ' the rows with PK_VAL 'IDENTIFIER=1201'. It is the earliest DEL_CREATED_DT, or the latest
        ' CREATED_DT when no DEL_CREATED_DT exists.
        sSQL &= " , (SELECT CASE WHEN NVL(MIN(DEL_CREATED_DT),' ')=' ' THEN MAX(CREATED_DT) ELSE MIN(DEL_CREATED_DT) END DEL_CREATED_DT"
        sSQL &= " FROM DP_CLIENT.DP_TRN_LOG"
        sSQL &= " WHERE PK_VAL='IDENTIFIER='|| A.BO_ID AND LOG_TABLE_NM IN ('DP_BO_MST')) AS REC_CREATE_DT" + vbCrLf
        ' These are inner joins, so a BO with no matching account-type setup or subtype row is
        ' left out of the list.
        sSQL &= " FROM DP_BO_MST A, DP_ACC_TYP_SETUP C, DP_ACCOUNT_TYPE_SUB_TYPE E" + vbCrLf
        sSQL &= " WHERE A.ACC_TYPE = C.ACC_TP_ID" + vbCrLf
        sSQL &= " AND A.BO_TYPE_ID = E.SBU_ID AND A.ACC_TYPE = E.ACC_TP_ID" + vbCrLf
        sSQL &= " AND A.UPDT_STAT_ID = 5 " + vbCrLf

        ' The maker filter is an exact match on the trimmed text. Quotes are doubled, so ab'c is
        ' sent as 'ab''c'.
        If ctxtMaker.Text.Trim <> "" Then
            sSQL = sSQL + " AND A.MAKER_ID='" + ctxtMaker.Text.Trim.Replace("'", "''") + "'"
        End If

        ' sSQL is never empty at this point, so a line break and space always follow the filters.
        If sSQL.ToString.Trim <> "" Then
            sSQL &= vbCrLf & " "
        End If


        If user.UserType = "DEL-Maker" Then
            ' A new Rnd value in [0,1) is stored on the user object and written into the clause.
            ' The filter therefore differs on every call.
            user.RandomKey = Rnd()
            sSQL = sSQL + " and a.Transfer_Bo_Id = '" & user.RandomKey & "'"

            Logger.WriteLog(LogCategory.Change_log, "Verfy View :" + sSQL)

            ' The plain statement is logged first and the encrypted form second. The encrypted
            ' text is what GetDataTable receives, along with UserType.
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "COMPANY_CODE")
            Logger.WriteLog(LogCategory.Change_log, "Verfy Enc :" + sSQL)
        End If

        Dim ErrStr As String
        ' Always uses the first configured server and the user's own credentials. The code after
        ' this treats a Nothing result as "no data".
        tblVerifyAll = oDBEngine.GetDataTable(sSQL, user.DbUserId, user.DbPassword, user.DbServers(0), ErrStr, user.UserType)

        ' The verifier re-lookup runs only in DpMode "2".
        If user.DpMode = "2" AndAlso tblVerifyAll IsNot Nothing Then
            For iIdx As Integer = 0 To tblVerifyAll.Rows.Count - 1

                Dim sVerifierId As String = tblVerifyAll.Rows(iIdx).Item("VERIFIER").ToString
                Dim sPriv As String = tblVerifyAll.Rows(iIdx).Item("PRIVILEGE").ToString
                Dim sBoxAccntName As String = tblVerifyAll.Rows(iIdx).Item("BOX_ACCNT_NAME").ToString
                ' The comparison is numeric, so sPriv must convert to a number. "2" matches, while
                ' a non-numeric value would raise a conversion error.
                If sPriv = 2 Then
                    sSQL = ""
                    ' Both branches of the UNION ALL read the same BO_ID. The first branch also
                    ' labels an empty verifier as Auto Active or Auto Delete depending on status.
                    sSQL = sSQL & " SELECT CASE WHEN nvl(A.VERIFIER_ID,' ') <> ' '  THEN DP.DP_GET_USER_FULL_NAME(A.VERIFIER_ID) WHEN nvl(A.VERIFIER_ID,' ') = ' ' and A.BO_ACC_STATUS ='ACT' then 'Auto Active'  WHEN nvl(A.VERIFIER_ID,' ') = ' ' and A.BO_ACC_STATUS ='DEL' then 'Auto Delete' ELSE A.VERIFIER_ID END AS VERIFIER  FROM DP_BO_MST A WHERE BO_ID='" & tblVerifyAll.Rows(iIdx).Item("BO_ID").ToString.Trim.Replace("'", "''") & "' UNION ALL SELECT CASE WHEN DE.VERIFIER_ID <> ' ' THEN DP.DP_GET_USER_FULL_NAME(DE.VERIFIER_ID) ELSE DE.VERIFIER_ID END AS VERIFIER  FROM DP_BO_MST DE WHERE BO_ID='" & tblVerifyAll.Rows(iIdx).Item("BO_ID").ToString.Trim.Replace("'", "''") & "'"
                    If user.UserType = "DEL-Maker" Then
                        user.RandomKey = Rnd()
                        ' The clause is inserted before the single " UNION ALL", so it restricts
                        ' only the first branch.
                        sSQL = sSQL.Replace(" UNION ALL", " and a.Transfer_Bo_Id = '" & user.RandomKey & "' UNION ALL")
                        Logger.WriteLog(LogCategory.Change_log, "Verfy View :" + sSQL)

                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, "COMPANY_CODE")
                        Logger.WriteLog(LogCategory.Change_log, "Verfy Enc :" + sSQL)
                    End If
                    ' GetRecord gets flag 1 for a DEL-Maker user and 0 otherwise, matching whether
                    ' the statement was encrypted.
                    Dim dt As New clsValidate
                    Dim sVerifierName As String = dt.GetRecord(sSQL, If(user.UserType = "DEL-Maker", 1, 0))

                    ' The lookup result overwrites BOX_ACCNT_NAME in the bound table, so that
                    ' column shows the verifier name for these rows.
                    tblVerifyAll.Rows(iIdx).Item("BOX_ACCNT_NAME") = sVerifierName
                End If
            Next
        End If

        If Not tblVerifyAll Is Nothing Then
            If tblVerifyAll.Rows.Count > 0 Then
                ' Binding to DefaultView means the grid's find panel, sorting and filters work on
                ' a view over tblVerifyAll, not a copy.
                grConVerifyClient.DataSource = tblVerifyAll.DefaultView

                With grVwVerifyClient
                    .Columns("BO_ID").OptionsColumn.AllowEdit = False ' Set AllowEdit property to false
                    .Columns("CONV_ACC_NO").OptionsColumn.AllowEdit = False ' Set AllowEdit property to false
                    .Columns("BO_ID").VisibleIndex = 0

                    .Columns("CLIENT_NAME").Visible = True
                    .Columns("CLIENT_NAME").OptionsColumn.AllowEdit = True

                    .Columns("BO_OLD_ID").Visible = True
                    .Columns("BO_OLD_ID").OptionsColumn.AllowEdit = True

                    .Columns("SBU_DESC").Visible = True
                    .Columns("SBU_DESC").OptionsColumn.AllowEdit = True
                    .Columns("NATIONAL_ID").Visible = True
                    .Columns("REC_CREATE_DT").Visible = True

                    ' Counterparty columns are always queried but only made visible in DpMode "2".
                    If user.DpMode = "2" Then
                        .Columns("COUNTER_ACCNT").Visible = True
                        .Columns("COUNTER_NAME").Visible = True

                    End If

                    .Columns("BOX_ACCNT_NAME").Visible = True
                    .Columns("BOX_ACCNT_NAME").OptionsColumn.AllowEdit = False ' Set AllowEdit property to false

                    .Columns("CONV_ACC_NAME").Visible = True
                    .Columns("CONV_ACC_NAME").OptionsColumn.AllowEdit = False ' Set AllowEdit property to false

                    .Columns("MAKER").Visible = False
                    .Columns("CCD_TYPE").Visible = False

                    ' DEL_COMMENT is shown only when the option box reads Transfer, compared
                    ' without regard to case.
                    If leOption.Text = "Transfer" Then
                        .Columns("DEL_COMMENT").Visible = True
                    Else
                        .Columns("DEL_COMMENT").Visible = False
                    End If


                    ' Indexes 0 to 8 fix the column order. Indexes 9 and 10 apply only when the
                    ' counterparty columns are visible.
                    .Columns("CONV_ACC_NO").VisibleIndex = 1
                    .Columns("CLIENT_NAME").VisibleIndex = 2
                    .Columns("BO_OLD_ID").VisibleIndex = 3
                    .Columns("SBU_DESC").VisibleIndex = 4
                    .Columns("NATIONAL_ID").VisibleIndex = 5
                    .Columns("REC_CREATE_DT").VisibleIndex = 6
                    .Columns("BOX_ACCNT_NAME").VisibleIndex = 7
                    .Columns("CONV_ACC_NAME").VisibleIndex = 8

                    If user.DpMode = "2" Then
                        .Columns("COUNTER_ACCNT").VisibleIndex = 9
                        .Columns("COUNTER_NAME").VisibleIndex = 10

                    End If

                    .ShowFindPanel()
                    .OptionsMenu.EnableColumnMenu = True

                End With

                With grVwVerifyClient.OptionsCustomization
                    ' Column moving is turned off so users cannot rearrange the order set above.
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With

                For i As Integer = 0 To grVwVerifyClient.Columns.Count - 1

                    ' Every column, hidden ones included, gets a checked-list filter popup.
                    grVwVerifyClient.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next


                With grVwVerifyClient.OptionsSelection
                    ' Row multi-selection is what lets several records be marked at once.
                    .MultiSelect = True
                    .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                End With

                grVwVerifyClient.OptionsView.ShowAutoFilterRow = True

                grConVerifyClient.EndUpdate()

            Else
                grConVerifyClient.DataSource = Nothing

            End If
        Else
            grConVerifyClient.DataSource = Nothing

        End If

        ' A Nothing table counts as 0. A fresh load always starts with zero marked rows, so
        ' mncount is reset to agree with the label.
        Dim recordCount1 As String = If(tblVerifyAll Is Nothing, "0", tblVerifyAll.Rows.Count.ToString())
        lblText1.Text = "Records Count : " + recordCount1
        lblText2.Text = "Mark Count : " + CStr(0)
        mncount = 0

        ' Refresh stays disabled after a load, while save, export and exit become available even
        ' when nothing came back.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True

        If tblVerifyAll IsNot Nothing Then
        ' Captions are set by column name, so every named column must be present in the result.
        ' The CP captions are set only in DpMode "2".
        tblVerifyAll.Columns("BO_ID").Caption = "BO Id"
        tblVerifyAll.Columns("CONV_ACC_NO").Caption = "Old BO ID"
        tblVerifyAll.Columns("CLIENT_NAME").Caption = "CLIENT NAME"
        tblVerifyAll.Columns("VERIFY_DATE").Caption = "Verifier Date"
        tblVerifyAll.Columns("BO_OLD_ID").Caption = "CCD Id"
        tblVerifyAll.Columns("MAKER").Caption = "Maker Id"
        tblVerifyAll.Columns("INSERT_DATE").Caption = "Maker Date"
        tblVerifyAll.Columns("SBU_DESC").Caption = "Account Type"
        tblVerifyAll.Columns("CCD_TYPE").Caption = "CCD Type"
        tblVerifyAll.Columns("VERIFIER").Caption = "Verifier Id"
        tblVerifyAll.Columns("BO_ACC_STATUS").Caption = "Status"
        tblVerifyAll.Columns("DEL_COMMENT").Caption = "Comment"
        tblVerifyAll.Columns("NATIONAL_ID").Caption = "NID No"
        tblVerifyAll.Columns("PRIVILEGE").Caption = "Privilege"
        tblVerifyAll.Columns("REC_CREATE_DT").Caption = "Account Open Date"
        tblVerifyAll.Columns("BOX_ACCNT_NAME").Caption = "Box Account Name"
        tblVerifyAll.Columns("CONV_ACC_NAME").Caption = "Account Name"
        If user.DpMode = "2" Then
            tblVerifyAll.Columns("COUNTER_ACCNT").Caption = "CP Account"
            tblVerifyAll.Columns("COUNTER_NAME").Caption = "CP Name"
        End If
        End If

        sSQL = ""
        ' Feeds GrConLDBackOffice. This is the only detail query ordered first by VERIFY_DATE and
        ' then by BO_ID.
        sSQL &= "SELECT A.BO_ID AS BO_ID"
        sSQL &= ",A.CLIENT_NAME AS CLIENT_NAME"
        sSQL &= ",A.CONV_ACC_NO AS CONV_ACC_NO"
        sSQL &= ",A.CONV_ACC_NAME AS CONV_ACC_NAME"
        sSQL &= ",A.BO_OLD_ID AS BO_OLD_ID"
        sSQL &= ",A.CLIENT_NAME ||A.NAME_IN_BANGLA  AS ACCOUNTTITLE"
        sSQL &= ",A.BO_ACC_STATUS AS BO_ACC_STATUS"
        sSQL &= ",A.INSERT_DATE AS INSERT_DATE"
        sSQL &= ",A.NATIONAL_ID AS NATIONAL_ID"
        sSQL &= ",A.VERIFY_DATE AS VERIFY_DATE"
        sSQL &= " FROM DP_BO_MST A"
        sSQL &= " WHERE 1=1 AND A.UPDT_STAT_ID = 5 "

        ' The date filter applies only when both boxes are filled, and the two values bound the
        ' range. The spaces inside the quotes become part of the compared literal.
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            ' The range is inclusive at both ends. It is applied only when both boxes have text,
            ' and quotes in the typed dates are doubled.
            sSQL = sSQL + " and a.update_Date >= ' " + ddpfromdt.Text.Replace("'", "''") + " '"
            sSQL = sSQL + " and a.update_Date <= ' " + ddptodt.Text.Replace("'", "''") + " '"
        End If

        sSQL &= " ORDER BY A.VERIFY_DATE ,A.BO_ID ASC"

        If user.UserType = "DEL-Maker" Then
            user.RandomKey = Rnd()
            ' The clause is placed before ORDER BY so it stays in the WHERE part. For example,
            ' "... = 5  ORDER BY" becomes "... = 5  and a.Transfer_Bo_Id = '0.5' ORDER BY".
            sSQL = sSQL.Replace(" ORDER BY", " and a.Transfer_Bo_Id = '" & user.RandomKey & "' ORDER BY")

            Logger.WriteLog(LogCategory.Change_log, "Verfy View :" + sSQL)

            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "COMPANY_CODE")
            Logger.WriteLog(LogCategory.Change_log, "Verfy Enc :" + sSQL)
        End If

        ' ErrStr is reused for every query in this method.
        tblVerifyAllEntity = oDBEngine.GetDataTable(sSQL, user.DbUserId, user.DbPassword, user.DbServers(0), ErrStr, user.UserType)

        If Not tblVerifyAllEntity Is Nothing Then

            If tblVerifyAllEntity.Rows.Count > 0 Then

                GrConLDBackOffice.DataSource = tblVerifyAllEntity.DefaultView


                GrConLDBackOffice.DataSource = tblVerifyAllEntity.DefaultView
                ' Grid settings are applied only when rows come back. On an empty result this
                ' detail grid is cleared, and on a missing result it keeps its data source.
                grdViewSetting(GrVwLDBackOffice)


            Else
                GrConLDBackOffice.DataSource = Nothing
            End If

        End If

        sSQL = ""
        ' Feeds GrConLDCDSL with the BO's sender, approval, data-entry, verification and signature
        ' columns, under the same status and date filters.
        sSQL &= "SELECT A.BO_ID AS BO_ID ,A.SENDER_ID AS SENDER_ID"
        sSQL &= ",A.SEND_CC_ID AS SEND_CC_ID ,A.SEND_BO_ID AS SEND_BO_ID"
        sSQL &= ",A.SEND_BING_ENAB_IMG AS IMAGE ,A.SEND_BING_EN_ADM AS ADMIN"
        sSQL &= ",A.APPLICATION_NO AS APPLICATION_NO,A.GET_BING_EN_NAME_CODE AS NAME_CODE"
        sSQL &= ",A.GET_BING_EN_BIC AS BIC_CODE,A.GET_BING_EN_MAIN_PROD AS MAIN_PROD,A.GET_BING_EN_SUB_PROD AS SUB_PROD"
        sSQL &= ",A.GET_BING_EN_ACCT_MAN AS ACC_MAN,A.GET_BING_EN_PIC1 AS PIC1,A.GET_BING_EN_PIC2 AS PIC2"
        sSQL &= ",A.SEND_BING_EN_CNTRK AS CONTRACT ,A.SEND_BING_EN_RSOL_PER AS RESOL_PER,A.APPROVAL_LTR_DT AS APPREAD_DT"
        sSQL &= ",A.DATA_ENT_BY_1 AS DATA_ENT_BY_1,A.DATA_ENT_BY_2 AS DATA_ENT_BY_2,A.DATA_ENT_BY_3 AS DATA_ENT_BY_3"
        sSQL &= ",A.VERIFY_DATE AS VERIFY_DATE"
        sSQL &= ",A.DATA_ENT_BY_4 AS DATA_ENT_BY_4,A.DATA_ENT_BY_5 AS DATA_ENT_BY_5,A.DATA_ENT_BY_6 AS DATA_ENT_BY_6"
        sSQL &= ",A.DATA_VER_BY_1 AS DATA_VER_BY_1,A.DATA_VER_BY_2 AS DATA_VER_BY_2,A.DATA_VER_BY_3 AS DATA_VER_BY_3"
        sSQL &= ",A.DATA_VER_BY_4 AS DATA_VER_BY_4,A.DATA_VER_BY_5 AS DATA_VER_BY_5,A.DATA_VER_BY_6 AS DATA_VER_BY_6"
        sSQL &= ",A.SIGNED_VERIFY_BY_1 AS SIG_VER_BY1,A.SIGNED_VERIFY_BY_2 AS SIG_VER_BY2,A.SIGNED_VERIFY_BY_3 AS SIG_VER_BY3,A.SIGNED_VERIFY_BY_4 AS SIG_VER_BY4,A.BO_ID_NO AS BO_ID_NO,A.ESCROW_ACOUNT_NO AS ESCROW_ACOUNT_NO,A.VER_NO AS VER_NO"
        sSQL &= " FROM DP_BO_MST A"
        sSQL &= " WHERE 1=1 AND A.UPDT_STAT_ID = 5 "

        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            sSQL = sSQL + " and a.update_Date >= ' " + ddpfromdt.Text.Replace("'", "''") + " '"
            sSQL = sSQL + " and a.update_Date <= ' " + ddptodt.Text.Replace("'", "''") + " '"
        End If

        sSQL &= " ORDER BY A.BO_ID ASC"

        If user.UserType = "DEL-Maker" Then
            user.RandomKey = Rnd()
            ' Each query draws its own Rnd value, so the four statements carry different
            ' Transfer_Bo_Id values.
            sSQL = sSQL.Replace(" ORDER BY", " and a.Transfer_Bo_Id = '" & user.RandomKey & "' ORDER BY")

            Logger.WriteLog(LogCategory.Change_log, "Verfy View :" + sSQL)

            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "COMPANY_CODE")
            Logger.WriteLog(LogCategory.Change_log, "Verfy Enc :" + sSQL)
        End If


        tblVerifyAllPersonCorporate = oDBEngine.GetDataTable(sSQL, user.DbUserId, user.DbPassword, user.DbServers(0), ErrStr, user.UserType)

        ' On a Nothing result the grid keeps whatever data source it had before.
        If Not tblVerifyAllPersonCorporate Is Nothing Then
            If tblVerifyAllPersonCorporate.Rows.Count > 0 Then
                GrConLDCDSL.DataSource = tblVerifyAllPersonCorporate.DefaultView
                grdViewSetting(GrVwLDCDSL)
            Else
                GrConLDCDSL.DataSource = Nothing
            End If

        End If

        sSQL = ""
        ' Feeds GrConLDNSDL with the BO's personal investment and income profile columns.
        sSQL &= "SELECT A.BO_ID AS BO_ID"
        sSQL &= ",A.USERID AS USERID"
        sSQL &= ",A.PERS_BO_REL_TYP_ID AS PERS_BO_REL_TYP_ID"
        sSQL &= ",A.PERS_INV_OBJECTIV AS PERS_INV_OBJECTIV"
        sSQL &= ",A.PERS_INVEST_HORIZ AS PERS_INVEST_HORIZ"
        sSQL &= ",A.PERS_FIN_ASSET AS PERS_FIN_ASSET"
        sSQL &= ",A.PERS_RISK_ABE_INV AS PERS_RISK_ABE_INV"
        sSQL &= ",A.PERS_MONTH_INC AS PERS_MONTH_INC"
        sSQL &= ",A.VERIFY_DATE AS VERIFY_DATE"
        sSQL &= ",A.PERS_SOUR_INC AS PERS_SOUR_INC"
        sSQL &= ",A.PERS_ANNUAL_IMCOMQ AS PERS_ANNUAL_IMCOMQ"
        sSQL &= ",A.PERS_LEGL_STATUS AS PERS_LEGL_STATUS"
        sSQL &= ",A.PERS_CLIENT_GRP AS PERS_CLIENT_GRP,A.VER_NO AS VER_NO"
        sSQL &= " FROM DP_BO_MST A"
        sSQL &= " WHERE 1=1 AND A.UPDT_STAT_ID = 5 "

        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            sSQL = sSQL + " and a.update_Date >= ' " + ddpfromdt.Text.Replace("'", "''") + " '"
            sSQL = sSQL + " and a.update_Date <= ' " + ddptodt.Text.Replace("'", "''") + " '"
        End If

        sSQL &= " ORDER BY A.BO_ID ASC"



        If user.UserType = "DEL-Maker" Then
            user.RandomKey = Rnd()
            ' Same insertion before ORDER BY as the two queries above.
            sSQL = sSQL.Replace(" ORDER BY", " and a.Transfer_Bo_Id = '" & user.RandomKey & "' ORDER BY")

            Logger.WriteLog(LogCategory.Change_log, "Verfy View :" + sSQL)

            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "COMPANY_CODE")
            Logger.WriteLog(LogCategory.Change_log, "Verfy Enc :" + sSQL)
        End If


        tblVerifyAllSuppleSoletec = oDBEngine.GetDataTable(sSQL, user.DbUserId, user.DbPassword, user.DbServers(0), ErrStr, user.UserType)

        ' An empty result clears the grid; a Nothing result leaves it unchanged.
        If Not tblVerifyAllSuppleSoletec Is Nothing Then
            If tblVerifyAllSuppleSoletec.Rows.Count > 0 Then
                GrConLDNSDL.DataSource = tblVerifyAllSuppleSoletec.DefaultView
                grdViewSetting(GrVwLDNSDL)

            Else
                GrConLDNSDL.DataSource = Nothing
            End If
        End If


        ' Clears the stored selection after a reload, because rows picked earlier may no longer be
        ' listed.
        sSelectedValue = ""

    End Sub

End Class
