' Refreshes the client-verification screen for one chosen account type. It builds a select on
' VER_CLIENT_CONFIRM from the verify option, the record-type radio group, the database kind and
' the account type, and adds date and maker filters where they apply. When RecEncryption is "1"
' each query is encrypted before it runs, and the main result goes into the verification grid.
' Grid columns and signature picture boxes are then arranged for the account type, and three more
' queries fill the back-office, CDSL and NSDL grids before the summary grid is built. Option
' Compare Text makes every string comparison in this file case-insensitive.
Option Compare Text
Imports CCMService
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Enums
Imports DevExpress.Tutorials
Imports WindowsApplication1.My.Resources
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Partial Public Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Message Constant declarations"


    Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click

        ' Refresh is refused while the "all" entry is selected, because every query below filters
        ' on one CLIENT_ACCTYPE value. The lookup is re-enabled and focused so the user can pick a
        ' single type.
        If leAcctType.Text = Resources.Constants.AllText Then
            XtraMessageBox.Show(Resources.Constants.AcctTypeAllNotSelected, Resources.Constants.ClientIntiationsText + Me.Text, MessageBoxButtons.OK)
            leAcctType.Enabled = True
            leAcctType.Focus()
        Else

            ' Passed unchanged to each of the four GetDataSet calls in this method.
            Dim verifyinfo As String = ""
            ' Declared as Object, so the &= concatenations are late-bound. ToString is called
            ' before Trim further down.
            Dim LdbQuery As Object
            Dim rowscount As Object


            ' The refresh is recorded in the audit log before any query is built or run.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, ModuleNames.VerifyInfi)

            ' A non-empty verify option makes the query depend on the record-type radio group.
            ' With an empty option the simpler query in the final Else is used, with no date
            ' filter.
            If gcVerifyoption <> "" Then
                ' Index 1 takes the exception-records query. Any other index falls to the Else,
                ' which builds the main query and can add a date range.
                If rdgrprecordtype.SelectedIndex = 1 Then 'exception records
                    ' Only the Oracle variant adds REC_STATUS IS NULL here. The other variant goes
                    ' straight from the FROM clause to the appended fragments.
                    If DBName = ConnectionType.Oracle.ToString() Then
                        LdbQuery = ""
                        LdbQuery &= "SELECT FORM_NUMBER,CLID,BENEF_CLID,CLIENT_ACCTYPE,CLID_EXEMPT  "
                        LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                        LdbQuery &= "WHERE REC_STATUS IS NULL "
                        LdbQuery &= ""
                        LdbQuery &= ""
                        LdbQuery &= ""
                        LdbQuery &= ""
                        ' The separator resource is placed inside the quoted literal after the
                        ' account type value. For example, EditValue 3 produces CLIENT_ACCTYPE ='3
                        ' followed by the separator and the closing quote.
                        LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                        LdbQuery &= "ORDER BY BRANCH_ID,FORM_NUMBER "
                    Else
                        LdbQuery = ""
                        LdbQuery &= "SELECT FORM_NUMBER,CLID,BENEF_CLID,CLIENT_ACCTYPE,CLID_EXEMPT  "
                        LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                        LdbQuery &= ""
                        LdbQuery &= ""
                        LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                        LdbQuery &= ""
                    End If
                Else
                    If DBName = ConnectionType.Oracle.ToString() Then
                        ' Account types 1, 3, 5 and 7 take the first variant. Or evaluates all
                        ' four late-bound comparisons. The same set decides the column layout
                        ' after loading.
                        If (leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7) Then
                            LdbQuery = ""
                            LdbQuery &= ""
                            LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                            LdbQuery &= "WHERE REC_STATUS IS NULL "
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                            LdbQuery &= ""
                            LdbQuery &= ""
                        Else
                            LdbQuery = ""
                            LdbQuery &= "SELECT FORM_NUMBER,CLID,BENEF_CLID,CLIENT_ACCTYPE,CLID_EXEMPT  "
                            LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                            LdbQuery &= "WHERE REC_STATUS IS NULL "
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                            LdbQuery &= ""
                        End If
                    Else
                        If (leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7) Then
                            LdbQuery = ""
                            LdbQuery &= ""
                            LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                            LdbQuery &= ""
                            LdbQuery &= ""
                        Else
                            LdbQuery = ""
                            LdbQuery &= "SELECT FORM_NUMBER,CLID,BENEF_CLID,CLIENT_ACCTYPE,CLID_EXEMPT  "
                            LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= ""
                            LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                            LdbQuery &= ""
                        End If
                    End If
                    ' The range is applied only when both pickers have text, and only in this
                    ' non-exception branch. Single quotes are doubled so the literal stays closed.
                    If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                        If DBName = ConnectionType.Oracle.ToString() Then
                            ' Oracle parses the picker text with the DD/MON/YYYY mask, so the text
                            ' must follow that shape. TRUNC drops the time part of ENTERD, which
                            ' makes both bounds inclusive by day.
                            LdbQuery &= " AND TRUNC(ENTERD) >= TO_DATE('" & ddpfromdt.Text.Replace("'", "''") & "','DD/MON/YYYY') and " & vbCrLf
                            LdbQuery &= "TRUNC(ENTERD) <= TO_DATE('" & ddptodt.Text.Replace("'", "''") & "','DD/MON/YYYY') " & vbCrLf
                        Else
                            ' Style 101 formats ENTERD as mm/dd/yyyy and converts it back to
                            ' DateTime. This removes the time of day, so a record entered late on
                            ' the "to" date still matches.
                            LdbQuery &= " AND Convert(DateTime,Convert(Varchar(10),ENTERD,101)) >= '" & ddpfromdt.Text.Replace("'", "''") & "' and " & vbCrLf
                            LdbQuery &= "Convert(DateTime,Convert(Varchar(10),ENTERD,101)) <= '" & ddptodt.Text.Replace("'", "''") & "' " & vbCrLf
                        End If
                    End If
                End If
            Else
                ' With no verify option, only the account type filter applies here. The Oracle
                ' variant again adds REC_STATUS IS NULL.
                If DBName = ConnectionType.Oracle.ToString() Then
                    LdbQuery = ""
                    LdbQuery &= "SELECT FORM_NUMBER,CLID,BENEF_CLID,CLIENT_ACCTYPE,CLID_EXEMPT  "
                    LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                    LdbQuery &= "WHERE REC_STATUS IS NULL "
                    LdbQuery &= ""
                    LdbQuery &= ""
                    LdbQuery &= ""
                    LdbQuery &= ""
                    LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                    LdbQuery &= ""
                Else
                    LdbQuery = ""
                    LdbQuery &= "SELECT FORM_NUMBER,CLID,BENEF_CLID,CLIENT_ACCTYPE,CLID_EXEMPT  "
                    LdbQuery &= "FROM VER_CLIENT_CONFIRM  "
                    LdbQuery &= ""
                    LdbQuery &= ""
                    LdbQuery &= "AND CLIENT_ACCTYPE ='" & leAcctType.EditValue & Resources.Separator.Pipe + "' "
                    LdbQuery &= ""
                End If
            End If

            ' Extra fragments are appended only when a query exists and ParamValues(16) is empty.
            ' And is not short-circuiting, so ParamValues(16) is read even when the query is
            ' blank.
            If LdbQuery.ToString().Trim() <> "" And ParamValues(16) = "" Then
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
            End If
            ' The maker text is trimmed and its quotes are doubled, and it is added only when
            ' non-blank.
            If ctxtMaker.Text.Trim() <> "" Then LdbQuery &= "" & ctxtMaker.Text.Trim().Replace("'", "''") & ""
            If LdbQuery.ToString().Trim() <> "" Then LdbQuery &= ""

            ' A new Rnd value, a Single in [0,1), is appended as a suffix before EncryptSql. The
            ' query is logged at Warning level before and after encryption. RecEncryption is also
            ' passed to GetDataSet.
            If RecEncryption = "1" Then
                RandomSuffix = CStr(Rnd())
                LdbQuery &= "" & RandomSuffix
                Logger.WriteLog(LogCategory.Warning, "Before Encryption--->" & LdbQuery)
                LdbQuery = CommonCryptoEngine.EncryptSql(LdbQuery, "")
                Logger.WriteLog(LogCategory.Warning, "After Encryption--->" & LdbQuery)
            End If

            ' The result is kept in the form-level dt. Nothing and an empty table are handled in
            ' separate branches below.
            dt = DBInterface.GetDataSet(LdbQuery, CMBInstanceDBName, DBServerName, ConnectionParams(0), verifyinfo, RecEncryption)
            If Not dt Is Nothing Then

                If dt.Rows.Count > 0 Then
                    grConVerifyClient.DataSource = dt.DefaultView
                    With grVwVerifyClient
                        ' This condition matches the one used to pick the first query variant. The
                        ' DP account number column is shown read-only at 100 px in position 1, and
                        ' the rejection code column is hidden.
                        If gcVerifyoption <> "" And rdgrprecordtype.SelectedIndex = 0 And (leAcctType.EditValue = 1 Or leAcctType.EditValue = 3 Or leAcctType.EditValue = 5 Or leAcctType.EditValue = 7) Then
                            .Columns(Resources.Constants.DPAccountNumberColumn).Visible = True
                            .Columns(Resources.Constants.DPAccountNumberColumn).OptionsColumn.AllowEdit = False
                            .Columns(Resources.Constants.RejectionCodeColumn).Visible = False
                            .Columns(Resources.Constants.DPAccountNumberColumn).Width = 100
                            .Columns(Resources.Constants.FormNumberColumn).VisibleIndex = 0
                            .Columns(Resources.Constants.DPAccountNumberColumn).VisibleIndex = 1
                            .Columns(Resources.Constants.CLIDColumn).VisibleIndex = 2
                            .Columns(Resources.Constants.BeneficiaryClientIDColumn).VisibleIndex = 3
                            .Columns(Resources.Constants.CLEXColumn).VisibleIndex = 4
                            .Columns(Resources.Constants.HierarchicalStructureColumns).VisibleIndex = 5
                        Else
                            ' In every other case the rejection code column takes position 4. The
                            ' DP account number column is hidden, and setting its VisibleIndex to
                            ' -1 also removes it from the column order.
                            .Columns(Resources.Constants.DPAccountNumberColumn).Visible = False
                            .Columns(Resources.Constants.RejectionCodeColumn).Visible = True
                            .Columns(Resources.Constants.FormNumberColumn).VisibleIndex = 0
                            .Columns(Resources.Constants.CLIDColumn).VisibleIndex = 1
                            .Columns(Resources.Constants.BeneficiaryClientIDColumn).VisibleIndex = 2
                            .Columns(Resources.Constants.CLEXColumn).VisibleIndex = 3
                            .Columns(Resources.Constants.RejectionCodeColumn).VisibleIndex = 4
                            .Columns(Resources.Constants.HierarchicalStructureColumns).VisibleIndex = 5
                            .Columns(Resources.Constants.DPAccountNumberColumn).VisibleIndex = -1
                        End If

                        ' These indexes refer to the Columns collection, whose order does not
                        ' follow the VisibleIndex changes above. Columns 2 to 4 are therefore
                        ' editable whichever ones are on screen.
                        .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).OptionsColumn.AllowEdit = True
                        .Columns(3).OptionsColumn.AllowEdit = True
                        .Columns(4).OptionsColumn.AllowEdit = True
                        .Columns(5).OptionsColumn.AllowEdit = False
                        ' The find panel and auto filter row are turned on. The focused row moves
                        ' to the auto filter row handle so typing goes straight into the filter.
                        .ShowFindPanel()
                        InitGridViewSettings(grVwVerifyClient)
                        .OptionsView.ShowAutoFilterRow = True
                        .FocusedRowHandle = DevExpress.XtraGrid.GridControl.AutoFilterRowHandle

                    End With
                    ' One signature box fills the group width minus 10 at (6,29). Two boxes each
                    ' take half of that, and the second starts at x 185.
                    If leAcctType.EditValue = 1 Then
                        grpCDSLAccountSignature.Text = "DSL Account Signature"
                        picldsignature.Width = grpCDSLAccountSignature.Width - 10
                        picldsignature.Location = New Point(6, 29)
                        picBonsdlSignature.Visible = False
                        picBocdslSignature.Visible = False
                        picldsignature.Visible = True

                    ElseIf leAcctType.EditValue = 2 Then
                        grpCDSLAccountSignature.Text = "CDSL Account Signature"
                        picBocdslSignature.Width = grpCDSLAccountSignature.Width - 10
                        picBocdslSignature.Location = New Point(6, 29)
                        picBonsdlSignature.Visible = False
                        picldsignature.Visible = False
                        picBocdslSignature.Visible = True
                    ElseIf leAcctType.EditValue = 3 Then
                        grpCDSLAccountSignature.Text = "BOCDSL Account Signature and DSL Account Signature"
                        picBocdslSignature.Location = New Point(6, 29)
                        picldsignature.Location = New Point(185, 29)
                        ' "/" yields a Double that is narrowed to Integer with banker's rounding.
                        ' A group width of 371 gives 361/2 = 180.5, which rounds to 180.
                        picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                        picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                        picBonsdlSignature.Visible = False
                        picBocdslSignature.Visible = True
                        picldsignature.Visible = True
                    ElseIf leAcctType.EditValue = 5 Then
                        grpCDSLAccountSignature.Text = "BONSDL Account Signature and DSL Account Signature"
                        picBonsdlSignature.Location = New Point(6, 29)
                        picldsignature.Location = New Point(185, 29)
                        picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                        picldsignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                        picBocdslSignature.Visible = False
                        picBonsdlSignature.Visible = True
                        picldsignature.Visible = True
                    ElseIf leAcctType.EditValue = 4 Then
                        grpCDSLAccountSignature.Text = "NSDL Account Signature"
                        picBonsdlSignature.Location = New Point(6, 29)
                        picBonsdlSignature.Width = grpCDSLAccountSignature.Width - 10
                        picldsignature.Visible = False
                        picBonsdlSignature.Visible = True
                        picBocdslSignature.Visible = False
                    Else
                        grpCDSLAccountSignature.Text = "BOCDSL Account Signature and BONSDL Account Signature"
                        picBocdslSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                        picBonsdlSignature.Width = (grpCDSLAccountSignature.Width - 10) / 2
                        picBocdslSignature.Location = New Point(6, 29)
                        picBonsdlSignature.Location = New Point(185, 29)
                        picBonsdlSignature.Visible = True
                        picBocdslSignature.Visible = True
                        picldsignature.Visible = False
                    End If
                Else
                    ' The no-records message appears only while Refresh is enabled, and its result
                    ' is not used. All four grids are then cleared and the method returns before
                    ' any counters or buttons change.
                    If cmdRefresh.Enabled = True Then
                        Dim result As DialogResult = XtraMessageBox.Show(Resources.Constants.NorecordstoProcess, Resources.Constants.ClientIntiationsText + Me.Text, MessageBoxButtons.OK)
                    End If
                    leAcctType.Enabled = True
                    leAcctType.Focus()
                    grConVerifyClient.DataSource = Nothing
                    GrConLDBackOffice.DataSource = Nothing

                    GrConLDCDSL.DataSource = Nothing

                    GrConLDNSDL.DataSource = Nothing
                    Exit Sub
                End If
            Else
                ' A Nothing result clears only the main grid, with no message. The three detail
                ' grids keep their previous data.
                grConVerifyClient.DataSource = Nothing
                leAcctType.Enabled = True
                leAcctType.Focus()
                Exit Sub

            End If

            ' RowCount counts the rows the view currently shows. The verified counter and mncount
            ' restart at 0.
            rowscount = grVwVerifyClient.RowCount
            lblTotalRecordstoVerify.Text = rowscount
            mncount = 0
            lblRecordsVerified.Text = 0
            ' Refresh stays disabled after a successful load, so another refresh depends on the
            ' button being re-enabled elsewhere. Save and Excel become available.
            cmdRefresh.Enabled = False
            cmdSave.Enabled = True
            cmdExcel.Enabled = True

            cmdExit.Enabled = True
            lblTotalRecordstoVerify.Visible = True
            lblRecordsVerified.Visible = True

            ' The second query fills the back-office grid. Its parameter is the lookup's 1-based
            ' item position, not EditValue, so the third list item gives 3 whatever value that
            ' item carries.
            If DBName = ConnectionType.Oracle.ToString() Then
                LdbQuery = ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= "" & (leAcctType.ItemIndex + 1)
                LdbQuery &= ""
            Else
                LdbQuery = ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
            End If

            ' Every query gets the same encryption step with a new random suffix, and it
            ' overwrites the shared RandomSuffix field.
            If RecEncryption = "1" Then
                RandomSuffix = CStr(Rnd())
                LdbQuery &= "" & RandomSuffix
                Logger.WriteLog(LogCategory.Warning, "Before Encryption--->" & LdbQuery)
                LdbQuery = CommonCryptoEngine.EncryptSql(LdbQuery, "")
                Logger.WriteLog(LogCategory.Warning, "After Encryption--->" & LdbQuery)
            End If

            ' The result is kept in the form-level dtlist.
            dtlist = DBInterface.GetDataSet(LdbQuery, CMBInstanceDBName, DBServerName, ConnectionParams(0), verifyinfo, RecEncryption)


            If Not dtlist Is Nothing Then

                ' With no rows or a Nothing result, the back-office grid keeps whatever data
                ' source it had before.
                If dtlist.Rows.Count > 0 Then
                    GrConLDBackOffice.DataSource = dtlist.DefaultView
                    GrVwLDBackOffice.OptionsBehavior.Editable = False
                    GrConLDBackOffice.DataSource = dtlist.DefaultView
                    GrVwLDBackOffice.OptionsBehavior.Editable = False
                    InitGridViewSettings(GrVwLDBackOffice)
                End If

            End If

            ' The third query uses the same ItemIndex + 1 parameter in both database variants, and
            ' its result goes to the CDSL grid.
            If DBName = ConnectionType.Oracle.ToString() Then
                LdbQuery = ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= "" & (leAcctType.ItemIndex + 1) & ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
            Else
                LdbQuery = ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= "" & (leAcctType.ItemIndex + 1)
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
            End If


            If RecEncryption = "1" Then
                RandomSuffix = CStr(Rnd())
                LdbQuery &= "" & RandomSuffix
                Logger.WriteLog(LogCategory.Warning, "Before Encryption--->" & LdbQuery)
                LdbQuery = CommonCryptoEngine.EncryptSql(LdbQuery, "")
                Logger.WriteLog(LogCategory.Warning, "After Encryption--->" & LdbQuery)
            End If

            dtcdsl = DBInterface.GetDataSet(LdbQuery, CMBInstanceDBName, DBServerName, ConnectionParams(0), verifyinfo, RecEncryption)


            If Not dtcdsl Is Nothing Then

                ' The CDSL grid is rebound and made read-only only when rows come back. Otherwise
                ' its earlier contents stay.
                If dtcdsl.Rows.Count > 0 Then
                    GrConLDCDSL.DataSource = dtcdsl.DefaultView

                    GrVwLDCDSL.OptionsBehavior.Editable = False
                    InitGridViewSettings(GrVwLDCDSL)

                End If

            End If

            ' The fourth query follows the same pattern, and its result fills the NSDL grid.
            If DBName = ConnectionType.Oracle.ToString() Then
                LdbQuery = ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= "" & (leAcctType.ItemIndex + 1)
                LdbQuery &= ""
                LdbQuery &= ""
            Else
                LdbQuery = ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= "" & (leAcctType.ItemIndex + 1)
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
                LdbQuery &= ""
            End If


            If RecEncryption = "1" Then
                RandomSuffix = CStr(Rnd())
                LdbQuery &= "" & RandomSuffix
                Logger.WriteLog(LogCategory.Warning, "Before Encryption--->" & LdbQuery)
                LdbQuery = CommonCryptoEngine.EncryptSql(LdbQuery, "")
                Logger.WriteLog(LogCategory.Warning, "After Encryption--->" & LdbQuery)
            End If

            dtnsdl = DBInterface.GetDataSet(LdbQuery, CMBInstanceDBName, DBServerName, ConnectionParams(0), verifyinfo, RecEncryption)


            If Not dtnsdl Is Nothing Then

                ' The NSDL grid is rebound and made read-only only when rows come back.
                If dtnsdl.Rows.Count > 0 Then
                    GrConLDNSDL.DataSource = dtnsdl.DefaultView

                    GrVwLDNSDL.OptionsBehavior.Editable = False
                    InitGridViewSettings(GrVwLDNSDL)

                End If

            End If

            ' DtClose is reset to an empty string after all four loads.
            DtClose = ""


            ' The summary grid is built last, after every grid and counter above is set.
            Me.populatesummarygird()

            ' This checks the same ParamValues(16) condition as the fragments added to the main
            ' query. When it is empty, the form number column is shown with a blank caption.
            If ParamValues(16) = "" Then grVwVerifyClient.Columns(Resources.Constants.FormNumberColumn).Caption = ""
        End If
    End Sub


#End Region
End Class
