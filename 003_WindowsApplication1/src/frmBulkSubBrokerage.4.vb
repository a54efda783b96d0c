' Handles the company lookup and the filter, business-rule and transmit controls of the bulk
' sub-brokerage form. Choosing a company drives the flow: the lookup loads its list once when its
' handle is created, Validating loads branches and clears the exchange grid, and Validated then
' refills that grid with the company's exchanges. Queries go through CTDataLayer.GetDataTable, and
' when clsGeneral.strEncryptionFlag is on they are first tagged with a random value and encrypted.
' Option Compare Text makes string comparisons here case-insensitive, so a flag of "on" matches
' "ON".
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Disables all four numbered sets of sub-brokerage fields, the segment trade fields, both
    ''' dates, the default exchange check and the select-all check. In this file only
    ''' nchkBusinessRule turns any of them back on, and only the seven segment trade fields.
    ''' </summary>
    Private Sub initializeControls()
        chksubrokflag1.Enabled = False
        chksubrokflag2.Enabled = False
        chksubrokflag3.Enabled = False
        chksubrokflag4.Enabled = False
        ctxtsubcode1.Enabled = False
        ctxtsubcode2.Enabled = False
        ctxtldsubcode3.Enabled = False
        ctxtldsubcode4.Enabled = False
        ctxtvolbrokerage1.Enabled = False
        ctxtvolbrokerage2.Enabled = False
        ctxtvolbrokerage3.Enabled = False
        ctxtvolbrokerage4.Enabled = False
        lejobbing1per.Enabled = False
        lejobbing2per.Enabled = False
        lejobbing3per.Enabled = False
        lejobbing4per.Enabled = False
        leoptions1per.Enabled = False
        leoptions2per.Enabled = False
        leoptions3per.Enabled = False
        leoptions4per.Enabled = False
        lefutures1per.Enabled = False
        lefutures2per.Enabled = False
        lefutures3per.Enabled = False
        lefutures4per.Enabled = False
        ledelivery1per.Enabled = False
        ledelivery2per.Enabled = False
        ledelivery3per.Enabled = False
        ledelivery4per.Enabled = False
        ntxtjobbing1.Enabled = False
        ntxtjobbing2.Enabled = False
        ntxtjobbing3.Enabled = False
        ntxtjobbing4.Enabled = False
        ntxtdelivery1.Enabled = False
        ntxtdelivery2.Enabled = False
        ntxtdelivery3.Enabled = False
        ntxtdelivery4.Enabled = False
        ntxtoptions1.Enabled = False
        ntxtoptions2.Enabled = False
        ntxtoptions3.Enabled = False
        ntxtoptions4.Enabled = False
        ntxtfutures1.Enabled = False
        ntxtfutures2.Enabled = False
        ntxtfutures3.Enabled = False
        ntxtfutures4.Enabled = False
        ntxtslbm1.Enabled = False
        ntxtslbm2.Enabled = False
        ntxtslbm3.Enabled = False
        ntxtslbm4.Enabled = False
        ctxtldslbmtrade.Enabled = False
        leslbm1per.Enabled = False
        leslbm2per.Enabled = False
        leslbm3per.Enabled = False
        leslbm4per.Enabled = False
        ctxtldcashsegment.Enabled = False
        ctxtldfuturestrades.Enabled = False
        ctxtldoptiontrades.Enabled = False
        ctxtldNIFTYTrades.Enabled = False
        ctxtldBankTrades.Enabled = False
        ctxtLDStocktrades.Enabled = False
        ctxtldslbmtrade.Enabled = False
        dtxtsubbrokolddate.Enabled = False
        dtxtsubbrokvaliddate.Enabled = False
        chkDefaultExchange.Enabled = False
        nchkSelectAllClient.Enabled = False
    End Sub

    ''' <summary>
    ''' Serves both leBulkfirm and leldfirmname. The DataSource check makes the query and column
    ''' setup run only the first time, so a recreated handle does not add the two columns again.
    ''' </summary>
    Private Sub leldfirmname_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leBulkfirm.HandleCreated, leldfirmname.HandleCreated
        Dim selectionSql As String = ""
        Dim errorMessage As String = ""
        Try
            System.GC.Collect()
            If sender.Properties.DataSource Is Nothing Then
                selectionSql = selectionSql & "SELECT  LLC1.COMPANY_NAME LLC1_Company_Name, LLC1.COMPANY_CODE LLC1_Company_Code FROM LD_COMPANIES LLC1 WHERE (LLC1.COMP_DELETE_FLAG <> 'Y' OR LLC1.COMP_DELETE_FLAG Is Null)"
                ' The UNION adds one row whose name and code are both empty, so the list offers a
                ' blank choice. UNION also drops duplicate company rows.
                selectionSql = selectionSql & " UNION SELECT '' LLC1_Company_Name, '' LLC1_Company_Code FROM DUAL"
                'Begin Encrypt.
                If clsGeneral.strEncryptionFlag = "ON" Then
                    ' Rnd returns a Single from 0 up to but not including 1, so the tag looks like
                    ' " RND 0.7055475". It is kept in clsGeneral.strRnd, and the flag is passed on
                    ' to GetDataTable along with the encrypted text.
                    clsGeneral.strRnd = CStr(Rnd())
                    selectionSql = selectionSql & " RND " & clsGeneral.strRnd
                    Logger.WriteLog(LogCategory.Query, "ValidateText (strsql) " & selectionSql)
                    selectionSql = CommonCryptoEngine.EncryptSql(selectionSql, "ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Query, "ValidateText (strsql)Encrypt " & selectionSql)
                End If
                'End Encrypt  
                sender.Properties.DataSource = CTDataLayer.GetDataTable(selectionSql, clsGeneral.strDataSource, clsGeneral.strOdpConnectString, clsGeneral.strDBConnectionID(0), errorMessage, clsGeneral.strEncryptionFlag).DefaultView
                Logger.WriteLog(LogCategory.Query, selectionSql)
                ' Autocomplete with the dropdown never shown means the user picks a company by
                ' typing its name. The hidden code column is what EditValue returns.
                sender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                sender.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                sender.Properties.ShowHeader = False
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LLC1_Company_Name", 20, "Company Name"))
                sender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LLC1_Company_Code", 10, "Code"))
                sender.Properties.DisplayMember = "LLC1_Company_Name"
                sender.Properties.ValueMember = "LLC1_Company_Code"
                sender.Properties.Columns("LLC1_Company_Code").Visible = False
            End If
        Catch ex As Exception
            clsGeneral.Logexception(ex, Me)
        End Try
    End Sub

    Private Sub leldfirmname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles leldfirmname.KeyPress
        Try
            System.GC.Collect()
            Dim cv As New clsValidate.CustomValidationRule
            Dim bval As Boolean
            ' The NullText is passed so the validator can tell the empty prompt from typed text.
            ' Setting KeyChar to Nothing cancels a rejected key.
            bval = cv.Validate(sender, e.KeyChar, sender.properties.NullText, "ONLYTEXT", False)
            If Not bval Then
                e.KeyChar = Nothing
            End If
        Catch ex As Exception
            clsGeneral.Logexception(ex, Me)
        End Try
    End Sub

    Private Sub leldfirmname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles leldfirmname.Validating
        Try
            System.GC.Collect()
            ' On an empty name this shows the message and returns without setting e.Cancel, so
            ' focus still leaves the control and Validated still runs.
            If leldfirmname.Text.ToString.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please enter LD Branch Code , Father Code and Legal Name ...  ", "Client Create - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The statement is passed unfinished and ends at the opening quote of the company code
            ' value.
            Dim s1 As String = "SELECT LDBC.branch_code,CLIENT_CODE FROM LD_BRANCHES LDBC WHERE (LDBC.branch_Delete_FLAG <> 'Y' OR LDBC.branch_Delete_FLAG Is Null) AND LDBC.Company_Code = '"
            FillBranchCode(s1)
            ccboBranch.Enabled = True
            ccboBranch.Focus()
            ' Clearing the grid here means no rows from the previous company stay if the next
            ' query returns nothing. Validated, which runs after this handler, refills it.
            grConExchange.DataSource = Nothing
            grVwExchange.OptionsBehavior.Editable = False
            ' This stores the display text, the company name, not the code held in EditValue.
            clsGeneral.strCompany_Name = leldfirmname.Text
        Catch ex As Exception
            clsGeneral.Logexception(ex, Me)
        End Try
    End Sub

    Private Sub leldfirmname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leldfirmname.Validated
        Dim strsql As String = ""
        Dim errorMessage As String = ""
        Try
            System.GC.Collect()
            strsql = strsql & "SELECT exchange_code, segment_code FROM ld_companies_exchanges "
            strsql = strsql & "WHERE (company_exch_delete_flag <> 'Y' OR company_exch_delete_flag Is Null) "
            ' Convert.ToString turns a Nothing EditValue into an empty string, so an empty choice
            ' queries company_code = ''. Quotes are doubled, so a code such as O'K is sent as
            ' 'O''K'.
            strsql = strsql & " AND company_code = '" & Convert.ToString(leldfirmname.EditValue).Replace("'", "''") & "'"

            'Begin Encrypt.
            If clsGeneral.strEncryptionFlag = "ON" Then
                clsGeneral.strRnd = CStr(Rnd())
                strsql = strsql & " RND " & clsGeneral.strRnd
                Logger.WriteLog(LogCategory.Query, "ValidateText (strsql) " & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Query, "ValidateText (strsql)Encrypt " & strsql)
            End If
            'End Encrypt  

            Dim reader As DataTable = CTDataLayer.GetDataTable(strsql, clsGeneral.strDataSource, clsGeneral.strOdpConnectString, clsGeneral.strDBConnectionID(0), errorMessage, clsGeneral.strEncryptionFlag)
            Logger.WriteLog(LogCategory.Query, strsql)

            ' The grid is bound only when rows come back. Otherwise it stays empty because of the
            ' clear in Validating, and the first column of the view is made read-only.
            If reader IsNot Nothing AndAlso reader.Rows.Count > 0 Then
                grConExchange.DataSource = reader
            Else
                grVwExchange.Columns(0).OptionsColumn.AllowEdit = False
            End If

        Catch ex As Exception
            clsGeneral.Logexception(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This is wired to Click, not CheckedChanged. Turning the option off also empties both client
    ''' range boxes so that no stale range is left behind.
    ''' </summary>
    Private Sub nchkSelectClient_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkEntireClient.Click
        If nchkEntireClient.Checked Then
            ntxtFromClient.Enabled = True
            ntxtToClient.Enabled = True
        Else
            ntxtFromClient.Enabled = False
            ntxtToClient.Enabled = False
            ntxtFromClient.Text = ""
            ntxtToClient.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The family code range follows the same pattern, and unchecking clears both bounds.
    ''' </summary>
    Private Sub nchkDefaultFamilyCode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkFamilyCode.Click
        If nchkFamilyCode.Checked Then
            ctxtFamilyCodeFrom.Enabled = True
            ctxtFamilyCodeTo.Enabled = True
        Else
            ctxtFamilyCodeFrom.Enabled = False
            ctxtFamilyCodeTo.Enabled = False
            ctxtFamilyCodeFrom.Text = ""
            ctxtFamilyCodeTo.Text = ""
        End If
    End Sub

    Private Sub bBtnTransmttoLD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTransmitInLD.Click
        ' The character 'Y' and the form-level strTableName are passed as they are.
        ValidateLDSubBrokerage("Y"c, strTableName)
    End Sub

    Private Sub nchkBusinessRule_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nchkBusinessRule.Click
        ' When checked, the seven segment trade fields are locked but keep their text. Unchecking
        ' unlocks them and blanks every one.
        If nchkBusinessRule.Checked Then
            ctxtldcashsegment.Enabled = False
            ctxtldfuturestrades.Enabled = False
            ctxtldoptiontrades.Enabled = False
            ctxtldNIFTYTrades.Enabled = False
            ctxtldBankTrades.Enabled = False
            ctxtLDStocktrades.Enabled = False
            ctxtldslbmtrade.Enabled = False
        Else
            ctxtldcashsegment.Enabled = True
            ctxtldfuturestrades.Enabled = True
            ctxtldoptiontrades.Enabled = True
            ctxtldNIFTYTrades.Enabled = True
            ctxtldBankTrades.Enabled = True
            ctxtLDStocktrades.Enabled = True
            ctxtldslbmtrade.Enabled = True
            ctxtldslbmtrade.Text = ""
            ctxtldcashsegment.Text = ""
            ctxtldfuturestrades.Text = ""
            ctxtldoptiontrades.Text = ""
            ctxtldNIFTYTrades.Text = ""
            ctxtldBankTrades.Text = ""
            ctxtLDStocktrades.Text = ""
        End If
    End Sub

End Class
