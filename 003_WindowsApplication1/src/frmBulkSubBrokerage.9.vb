' Drives the bulk sub-brokerage form's search, edit and exit flows. SearchClick checks that firm
' and branch are filled, plus the family and client ranges unless their check boxes are ticked.
' GetUserDetailWhere turns the same inputs into an AND-prefixed SQL filter, and EditClick unlocks
' the exchange grid and rate inputs. Pressing F2 in the client-code or trade-code boxes opens
' frmCommonSearch and writes the first '|' field of its result back into the box that raised the
' key. The filter and the F2 client query both set the shared gstrSqlNonce and encrypt their SQL
' when gstrSearchTableName names the client-details view.
Option Compare Text
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Partial Public Class frmBulkSubBrokerage
    Inherits XtraForm

    Private Sub EditClick()
        ' With no clients loaded there is nothing to edit, so the form stays in view mode.
        If grVwClientList.RowCount = 0 Then
            Dim dlgresult As DialogResult = XtraMessageBox.Show("   No Clients Available", "!" + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Unlocks the exchange grid and its first column for ticking exchanges, then swaps Refresh
        ' and Edit off and Save on, so a refresh cannot run while edits are pending.
        grVwExchange.OptionsBehavior.Editable = True
        grVwExchange.Columns(0).OptionsColumn.AllowEdit = True

        cmdRefresh.Enabled = False
        cmdEdit.Enabled = False
        cmdsave.Enabled = True
        nchkBusinessRule.Enabled = True
        nchkSelectAllExch.Enabled = True
        nchkSelectAllClient.Enabled = True
        dtxtsubbrokolddate.Enabled = True
        dtxtsubbrokvaliddate.Enabled = True

        chkDefaultExchange.Enabled = True
        ' Blanks all twenty rate boxes (jobbing, delivery, futures, options and slbm, four each)
        ' so new rates are typed fresh rather than carried over.
        ntxtjobbing1.Text = ""
        ntxtjobbing2.Text = ""
        ntxtjobbing3.Text = ""
        ntxtjobbing4.Text = ""
        ntxtdelivery1.Text = ""
        ntxtdelivery2.Text = ""
        ntxtdelivery3.Text = ""
        ntxtdelivery4.Text = ""
        ntxtfutures1.Text = ""
        ntxtfutures2.Text = ""
        ntxtfutures3.Text = ""
        ntxtfutures4.Text = ""
        ntxtoptions1.Text = ""
        ntxtoptions2.Text = ""
        ntxtoptions3.Text = ""
        ntxtoptions4.Text = ""
        ntxtslbm1.Text = ""
        ntxtslbm2.Text = ""
        ntxtslbm3.Text = ""
        ntxtslbm4.Text = ""

        chksubrokflag1.Enabled = True
        chksubrokflag2.Enabled = True
        chksubrokflag3.Enabled = True
        chksubrokflag4.Enabled = True

        ' This check runs after the controls are already unlocked, so a missing date leaves the
        ' form in edit mode with focus on the date box and skips only resetper. The second pattern
        ' is how an empty masked date reads.
        If dtxtsubbrokvaliddate.Text = "" Or dtxtsubbrokvaliddate.Text = "  /  /    " Then
            Dim dlgResult As DialogResult = XtraMessageBox.Show("You must enter the valid from date", "!" + Me.Text, MessageBoxButtons.OK)
            dtxtsubbrokvaliddate.Focus()
            Exit Sub
        Else
            resetper()
        End If
    End Sub

    ''' <summary>
    ''' Puts the "%" unit back on each of the twenty rate labels, matching the twenty rate boxes
    ''' EditClick clears.
    ''' </summary>
    Private Sub resetper()
        lejobbing1per.Text = "%"
        lejobbing2per.Text = "%"
        lejobbing3per.Text = "%"
        lejobbing4per.Text = "%"
        leoptions1per.Text = "%"
        leoptions2per.Text = "%"
        leoptions3per.Text = "%"
        leoptions4per.Text = "%"
        lefutures1per.Text = "%"
        lefutures2per.Text = "%"
        lefutures3per.Text = "%"
        lefutures4per.Text = "%"
        ledelivery1per.Text = "%"
        ledelivery2per.Text = "%"
        ledelivery3per.Text = "%"
        ledelivery4per.Text = "%"
        leslbm1per.Text = "%"
        leslbm2per.Text = "%"
        leslbm3per.Text = "%"
        leslbm4per.Text = "%"
    End Sub

    Private Function SearchClick() As Boolean

        ' Firm and branch are required in every case; the range checks below apply only when their
        ' "entire" or family box is unticked.
        If leldfirmname.Text.ToString.Trim = "" Then
            XtraMessageBox.Show("You have to enter the firmname", "!" + Me.Text)
            Return False
        End If

        If ccboBranch.Text.ToString.Trim = "" Then
            Dim dlgResult1 As DialogResult = XtraMessageBox.Show("You have to enter the branchname", "!" + Me.Text)
            Return False
        End If


        If nchkFamilyCode.CheckState = CheckState.Unchecked Then
            If ctxtFamilyCodeFrom.Text = "" Or ctxtFamilyCodeTo.Text = "" Then
                Dim dlgResult3 As DialogResult = XtraMessageBox.Show("You have to enter the  familycode", "!" + Me.Text)
                ' Exit Function leaves the Boolean result at its default, so this returns False
                ' just like the explicit Return False above.
                Exit Function
            End If
        End If

        If nchkEntireClient.CheckState = CheckState.Unchecked Then
            If ntxtFromClient.Text = "" Or ntxtToClient.Text = "" Then
                Dim dlgResult1 As DialogResult = XtraMessageBox.Show("You have to enter the clientcode", "!" + Me.Text)
                Exit Function
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns a fragment that starts with " AND" and is meant to be appended to an existing WHERE
    ''' clause. Every user value has its single quotes doubled before being embedded.
    ''' </summary>
    Private Function GetUserDetailWhere() As String
        Dim strSql As String = String.Empty
        Dim strClientUser As String = String.Empty
        Dim strFamilyUser As String = String.Empty
        Dim strExchange As String = String.Empty
        Dim EncryptedRecord As String = String.Empty

        If nchkEntireClient.Checked = False Then
            strClientUser = " AND clientcode between '" & ntxtFromClient.Text.Replace("'", "''") & "' and " & _
                            " '" & ntxtToClient.Text.Replace("'", "''") & "' "
        End If

        If nchkFamilyCode.Checked = False Then
            strFamilyUser = " AND familycode between '" & ctxtFamilyCodeFrom.Text.Replace("'", "''") & "' and " & _
                            " '" & ctxtFamilyCodeTo.Text.Replace("'", "''") & "' "
        End If

        ' The branch text becomes a prefix match. For example, typed "MU%" becomes "MU_%": the
        ' user's % turns into a one-character wildcard and a trailing % is added.
        strSql = " AND BranchCode Like '" & ccboBranch.Text.Replace("%", "_").Replace("'", "''") & "%' AND firmname = '" & Replace(leldfirmname.EditValue & "", "'", "''") & "'"

        ' The extra row condition from EncRowsSql is added only when search is in encrypted mode.
        If gEncryptSearch = EncryptSearchMode.Encrypted Then
            strSql += EncRowsSql("", "")
        End If

        If nchkEntireClient.Checked = False And strClientUser <> "" Then
            strSql = strSql + strClientUser
        End If

        If nchkFamilyCode.Checked = False And strFamilyUser <> "" Then
            strSql = strSql + strFamilyUser
        End If

        ' Option Compare Text makes this name check case-insensitive. A random nonce is joined to
        ' the SQL with a tab before encryption, and the text is logged both before and after.
        ' Callers then receive ciphertext rather than plain SQL.
        If gstrSearchTableName = "VW_CM_CLIENT_DETAILS" Then
            gstrSqlNonce = CStr(Rnd())
            strSql = strSql & vbTab & gstrSqlNonce
            Logger.WriteLog(LogCategory.Data, "" & strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "SQL_ENCRYPT_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Data, "" & strSql)
        End If


        Return strSql
    End Function

    Private Sub mnuexit1_Click(sender As Object, e As EventArgs) Handles cmdexit.Click, btnBulkExit.Click
        Call exit_Renamed()
    End Sub

    Private Sub exit_Renamed()

        If XtraMessageBox.Show("Are you sure to close the form", "!" + Me.Text, MessageBoxButtons.YesNo) <> System.Windows.Forms.DialogResult.Yes Then Return

        ' The flag and the re-enabled parent menu items are set before Close runs, after the user
        ' has confirmed.
        mblnFromExit = True
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuldglobalmodification.Enabled = True
            .mnuSubBrokVariation.Enabled = True
        End With
        ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuSubBrokVariation)
        Me.Close()

    End Sub

    ''' <summary>
    ''' One handler serves both ends of the client range and writes the picked code into whichever
    ''' box raised F2.
    ''' </summary>
    Private Sub ntxtFromClient_KeyDown(sender As Object, e As KeyEventArgs) Handles ntxtToClient.KeyDown, ntxtFromClient.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                Dim cmnsearch As New frmCommonSearch

                Dim strClientCodeField As String = ""
                Dim clntdt As New DataTable

                ' Applies the same firm and branch filters as GetUserDetailWhere, plus COMP_CLAU.
                ' The client range itself is left out because the user is picking one of its ends.
                strClientCodeField += " SELECT DISTINCT clientcode FROM vw_cm_client_details " & " Where clientcode is not null "
                strClientCodeField += COMP_CLAU
                strClientCodeField = strClientCodeField & " and firmname = '" & Replace(leldfirmname.EditValue & "", "'", "''") & "'"


                strClientCodeField += " AND BranchCode Like '" & ccboBranch.Text.Replace("%", "_").Replace("'", "''") & "%'"

                If nchkFamilyCode.Checked = False Then
                    strClientCodeField = strClientCodeField & " And FamilyCode BETWEEN '" & ctxtFamilyCodeFrom.Text.Replace("'", "''") & "' AND '" & ctxtFamilyCodeTo.Text.Replace("'", "''") & "' "
                End If

                If gstrSearchTableName = "VW_CM_CLIENT_DETAILS" Then
                    gstrSqlNonce = CStr(Rnd())
                    strClientCodeField = strClientCodeField & vbTab & gstrSqlNonce
                    Logger.WriteLog(LogCategory.Data, "" & strClientCodeField)
                    strClientCodeField = CCMService.Common.CommonCryptoEngine.EncryptSql(strClientCodeField, "SQL_ENCRYPT_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Data, "" & strClientCodeField)
                End If

                Dim strbulkretcode() As String
                ' Decrypts the query just encrypted above and splits on the tab to drop the nonce,
                ' so SearchSQL receives the plain query.
                If gstrSearchTableName = "VW_CM_CLIENT_DETAILS" Then
                    strClientCodeField = CCMService.Common.CommonCryptoEngine.DecryptSql(strClientCodeField, "SQL_DECRYPT_KEY_PLACEHOLDER")
                    Dim strClMulti() As String
                    strClMulti = Split(strClientCodeField, vbTab, , CompareMethod.Text)
                    strClientCodeField = strClMulti(0)
                End If
                With cmnsearch
                    .pcSearchFormCap = "Common Search"
                    .StartPosition = FormStartPosition.CenterParent

                    .SearchFiledsList = "Client Code"
                    .SearchSQL = strClientCodeField

                    .ctxtSreachText.Text.ToUpper()
                    .OrderBy = " order by clientcode "
                    .ShowDialog()
                End With

                ' Only the first '|' field is used. An empty return string, such as from a
                ' cancelled search, leaves the box unchanged.
                strbulkretcode = Split(cmnsearch.pcSearchRetString, "|", , CompareMethod.Text)

                If cmnsearch.pcSearchRetString <> "" Then
                    sender.Text = strbulkretcode(0)
                End If
                cmnsearch.Dispose()

            End If
        Catch ex As Exception
            ErrHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The search form is created before Try, so Finally disposes it on every path, even when the
    ''' key is not F2.
    ''' </summary>
    Private Sub ctxtldFuturesTrades_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldoptiontrades.KeyDown, ctxtldfuturestrades.KeyDown, ctxtldcashsegment.KeyDown, ctxtLDStocktrades.KeyDown, ctxtldBankTrades.KeyDown, ctxtldNIFTYTrades.KeyDown, ctxtldslbmtrade.KeyDown
        Dim cmnsearch As New frmCommonSearch
        Try
            If e.KeyCode = Keys.F2 Then
                ' These globals are set just before the dialog opens, and the return field is
                ' cleared once it closes so later searches do not inherit it.
                gstrSearchRetField = "CodeDesc"
                gstrSearchFirmName = CStr(leldfirmname.EditValue)

                cmnsearch.ShowDialog(Me)
                gstrSearchRetField = ""

                Dim headerstr() As String
                If cmnsearch.pcSearchRetString <> "" Then
                    headerstr = Split(cmnsearch.pcSearchRetString, "|", , CompareMethod.Text)
                    sender.Text = headerstr(0).ToString()
                End If
            End If

            Exit Sub
        Catch ex As Exception
            ErrHandle(ex, Nothing)
        Finally
            cmnsearch.Dispose()
        End Try
    End Sub

End Class
