' Loads the details of one firm for a given LD branch by running three queries through
' objLDBranchDetails.GetLDBranchDetails and placing each result either in this control or in the
' multi-firm control objMainForm.loUsrMultiFirm. Each query is built in one of two forms, chosen
' by whether the firm passed in matches the firm selected in leldfirmname. When it matches, the
' branch code comes from ctxtldbranchcode and the first row fills the sub-broker, ratio and
' exchange text boxes. Otherwise the branch code comes from pcombokey and only the multi-firm
' grids are bound. Option Compare Text makes every string "=" and "<>" here, including the firm
' comparison, case-insensitive.
Option Compare Text

Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraGrid.Columns
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' pvalue is a company ID and pcombokey is the LD branch code used for any firm other than the
    ''' selected one; the three queries run in a fixed order (sub-brokers 1 and 2, then 3 and 4,
    ''' then exchange rules), and each reuses lscustodianbranchcode and dcustodianbranchcode.
    ''' </summary>
    Friend Sub FilldetailsMultiFirm(pvalue As String, pcombokey As String)
        Try
            If objMainForm.gblstrselectedmenu = "" Then
                Exit Sub
            End If
            If objMainForm.gblstrselectedmenu = "" Or objMainForm.gblstrselectedmenu = "" Then
                Dim lscustodianbranchcode, lstype As String
                lscustodianbranchcode = ""
                lstype = ""
                ' Without an LD branch code in the text box no query runs at all, even for another
                ' firm whose branch code would come from pcombokey.
                If ctxtldbranchcode.Text.Trim = "" Then
                    Exit Sub
                End If
                ' Once ctxtsubcode1 holds text, the selected firm is not loaded again until that
                ' box is cleared; VB's And evaluates both comparisons before deciding.
                If pvalue = leldfirmname.EditValue And ctxtsubcode1.Text.Trim <> "" Then
                    Exit Sub
                End If
                ' Each query is built in one of two ways, and the same test is repeated for each
                ' query and for each binding step, so for a given call the selected firm always
                ' binds to this control's grids and any other firm to the multi-firm grids.
                If pvalue = leldfirmname.EditValue Then
                    lscustodianbranchcode = ""
                    lscustodianbranchcode = lscustodianbranchcode + " SELECT bk.branchid,bm.branchdesc branchname,bk.companyid,cm.companyname,bk.subbrokercd,bk.ldbranchcode,bk.ldcenabled,bk.remarks,bk.addedby,bk.lddatetime addeddate,bk.modifiedby,"
                    lscustodianbranchcode = lscustodianbranchcode + " bk.modifieddatetime,bk.usercode,bk.ipaddress "
                    lscustodianbranchcode = lscustodianbranchcode + " FROM LDBranchDet bk "
                    lscustodianbranchcode = lscustodianbranchcode + " INNER JOIN tblcompany cm ON (bk.companyid=cm.companyid) "
                    lscustodianbranchcode = lscustodianbranchcode + " INNER JOIN tblbranchmaster bm ON (bk.branchid=bm.branchid) "
                    ' Single quotes are doubled so the value stays inside one SQL string literal,
                    ' e.g. a code O'K becomes O''K; the text is not trimmed here, although the
                    ' emptiness check above trims it, so surrounding spaces reach the filter.
                    lscustodianbranchcode = lscustodianbranchcode + " WHERE bk.LDBranchCode='" + Replace(ctxtldbranchcode.Text, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + " AND bk.CompanyID='" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(ctxtldbranchcode.Text, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                ElseIf pvalue <> leldfirmname.EditValue Then
                    lscustodianbranchcode = ""
                    lscustodianbranchcode = lscustodianbranchcode + " SELECT bk.branchid,bm.branchdesc branchname,bk.companyid,cm.companyname,bk.subbrokercd,bk.ldbranchcode,bk.ldcenabled,bk.remarks,bk.addedby,bk.lddatetime addeddate,bk.modifiedby,"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + " WHERE bk.LDBranchCode='" + Replace(pcombokey, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + " AND bk.CompanyID='" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pcombokey, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                End If
                ' When IsEncryption is 1, a random number from Rnd() is appended to the SQL text
                ' and stored in the shared gblstrRandomNo, which each of the three queries
                ' overwrites; the whole text is then passed through CommonCryptoEngine.EncryptSql
                ' before it is sent.
                If IsEncryption = 1 Then
                    gblstrRandomNo = CStr(Rnd())
                    lscustodianbranchcode = lscustodianbranchcode + "" + gblstrRandomNo
                    ' The log entry holds the full query text, random suffix included, from just
                    ' before encryption.
                    Logger.WriteLog(LogCategory.INFO, "Original sqldata " & lscustodianbranchcode)
                    lscustodianbranchcode = CommonCryptoEngine.EncryptSql(lscustodianbranchcode, "<SQL_ENCRYPTION_KEY>")
                End If

                ' Each call passes the same login type, user code and first visit ID from
                ' objclsGlobal, lstype (never changed after its initial assignment), and the
                ' IsEncryption flag that decided whether the text was encrypted above.
                Dim dcustodianbranchcode As DataTable = objLDBranchDetails.GetLDBranchDetails(lscustodianbranchcode, objclsGlobal.Gblstrlogintype, objclsGlobal.GblstrUserCode, objclsGlobal.GblvisitId(0), lstype, IsEncryption)
                ' A Nothing result or an empty table leaves every grid and text box as it was, so
                ' values from an earlier call stay visible.
                If Not dcustodianbranchcode Is Nothing Then
                    If dcustodianbranchcode.Rows.Count > 0 Then
                        If pvalue = leldfirmname.EditValue Then
                            ' The grid gets every returned row through DefaultView, but the text
                            ' boxes below read only Rows(0).
                            grconldsubbrk1and2.DataSource = dcustodianbranchcode.DefaultView
                            With dcustodianbranchcode
                                ' If any column named below is missing from the result, Item
                                ' throws and the Catch block takes over, leaving the fields
                                ' assigned before it filled and the rest unchanged.
                                ctxtsubcode1.Text = .Rows(0).Item("subbrokercd").ToString.Trim
                                ' IIf evaluates both branches; a DBNull or blank ratio becomes
                                ' "NoChange", while a value such as " 2.5 " is assigned as it
                                ' stands, untrimmed, unlike the code fields, which are trimmed.
                                ntxtjobbing1.Text = IIf(Trim(.Rows(0).Item("Jobbingratio1").ToString) = "", "NoChange", .Rows(0).Item("Jobbingratio1").ToString)
                                ntxtfutures1.Text = IIf(Trim(.Rows(0).Item("Futuresratio1").ToString) = "", "NoChange", .Rows(0).Item("Futuresratio1").ToString)
                                ntxtoptions1.Text = IIf(Trim(.Rows(0).Item("Optionsratio1").ToString) = "", "NoChange", .Rows(0).Item("Optionsratio1").ToString)
                                ntxtdelivery1.Text = IIf(Trim(.Rows(0).Item("Deliveryratio1").ToString) = "", "NoChange", .Rows(0).Item("Deliveryratio1").ToString)
                                ntxtSLBM1.Text = IIf(Trim(.Rows(0).Item("SLBMratio1").ToString) = "", "NoChange", .Rows(0).Item("SLBMratio1").ToString)
                                ctxtsubcode2.Text = .Rows(0).Item("subbrokercd2").ToString.Trim
                                ntxtjobbing2.Text = IIf(Trim(.Rows(0).Item("Jobbingratio2").ToString) = "", "NoChange", .Rows(0).Item("Jobbingratio2").ToString)
                                ntxtfutures2.Text = IIf(Trim(.Rows(0).Item("Futuresratio2").ToString) = "", "NoChange", .Rows(0).Item("Futuresratio2").ToString)
                                ntxtoptions2.Text = IIf(Trim(.Rows(0).Item("Optionsratio2").ToString) = "", "NoChange", .Rows(0).Item("Optionsratio2").ToString)
                                ntxtdelivery2.Text = IIf(Trim(.Rows(0).Item("Deliveryratio2").ToString) = "", "NoChange", .Rows(0).Item("Deliveryratio2").ToString)
                                ntxtSLBM2.Text = IIf(Trim(.Rows(0).Item("SLBMratio2").ToString) = "", "NoChange", .Rows(0).Item("SLBMratio2").ToString)
                                ctxtvolbrokcode1.Text = .Rows(0).Item("VolBrokcode1").ToString.Trim
                                ctxtvolbrokcode2.Text = .Rows(0).Item("VolBrokcode2").ToString.Trim
                            End With
                            ' Groups 2 to 4 and the later sub-broker code boxes are enabled only
                            ' after a successful load of the selected firm; the check near the end
                            ' of this method may disable the groups again because it runs
                            ' afterwards.
                            grpldsubbrokerdetailes2.Enabled = True
                            grpldsubbrokerdetailes3.Enabled = True
                            grpldsubbrokerdetailes4.Enabled = True
                            ctxtsubcode2.Enabled = True
                            ctxtldsubcode3.Enabled = True
                            ctxtldsubcode4.Enabled = True
                        Else
                            ' For another firm no text box is touched; only the multi-firm grid is
                            ' rebound.
                            objMainForm.loUsrMultiFirm.grconmfSubbrk1and2.DataSource = dcustodianbranchcode.DefaultView
                        End If

                        ' This runs for both branches and always targets this control's grid view,
                        ' not the multi-firm one.
                        grVwldsubbrk1and2.OptionsBehavior.Editable = False
                    End If
                End If
                ' Setting the variable to Nothing does not release the table, because a grid bound
                ' above still references its DefaultView.
                dcustodianbranchcode = Nothing

                lscustodianbranchcode = ""

                ' The second query reads the data for sub-brokers 3 and 4, chosen between the two
                ' forms by the same firm test.
                If pvalue = leldfirmname.EditValue Then
                    lscustodianbranchcode = ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + " INNER JOIN tblbranchmaster bm ON (bk.branchid=bm.branchid) "
                    lscustodianbranchcode = lscustodianbranchcode + " WHERE bk.LDBranchCode='" + Replace(ctxtldbranchcode.Text, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + " AND bk.CompanyID='" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(ctxtldbranchcode.Text, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                ElseIf pvalue <> leldfirmname.EditValue Then
                    lscustodianbranchcode = ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    ' The branch code for another firm again comes from pcombokey, as in the first
                    ' query.
                    lscustodianbranchcode = lscustodianbranchcode + " WHERE bk.LDBranchCode='" + Replace(pcombokey, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + " AND bk.CompanyID='" + Replace(pvalue, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pcombokey, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                End If

                ' A fresh random suffix is drawn for this query, replacing the one stored by the
                ' first.
                If IsEncryption = 1 Then
                    gblstrRandomNo = CStr(Rnd())
                    lscustodianbranchcode = lscustodianbranchcode + "" + gblstrRandomNo
                    Logger.WriteLog(LogCategory.INFO, "Original sqldata " & lscustodianbranchcode)
                    lscustodianbranchcode = CommonCryptoEngine.EncryptSql(lscustodianbranchcode, "<SQL_ENCRYPTION_KEY>")
                End If

                dcustodianbranchcode = objLDBranchDetails.GetLDBranchDetails(lscustodianbranchcode, objclsGlobal.Gblstrlogintype, objclsGlobal.GblstrUserCode, objclsGlobal.GblvisitId(0), lstype, IsEncryption)

                If Not dcustodianbranchcode Is Nothing Then
                    If dcustodianbranchcode.Rows.Count > 0 Then
                        ' Only the selected firm fills the fields for sub-brokers 3 and 4 and the
                        ' validity date.
                        If pvalue = leldfirmname.EditValue Then
                            grConldsubbrk3and4.DataSource = dcustodianbranchcode.DefaultView
                            With dcustodianbranchcode
                                ' The date picker is set only when the date column is non-blank; a
                                ' value CDate cannot parse throws and the remaining fields are
                                ' skipped via the Catch block.
                                If (.Rows(0).Item("LDsubbrokvaliddate").ToString.Trim <> "") Then ddpldsubbrokvaliddate.DateTime = CDate(.Rows(0).Item("LDsubbrokvaliddate").ToString.Trim)
                                ctxtldsubcode3.Text = .Rows(0).Item("LDsubbrokcode3").ToString.Trim
                                ntxtjobbing3.Text = IIf(Trim(.Rows(0).Item("Jobbingratio3").ToString) = "", "NoChange", .Rows(0).Item("Jobbingratio3").ToString)
                                ntxtfutures3.Text = IIf(Trim(.Rows(0).Item("Futuresratio3").ToString) = "", "NoChange", .Rows(0).Item("Futuresratio3").ToString)
                                ntxtoptions3.Text = IIf(Trim(.Rows(0).Item("Optionsratio3").ToString) = "", "NoChange", .Rows(0).Item("Optionsratio3").ToString)
                                ntxtdelivery3.Text = IIf(Trim(.Rows(0).Item("Deliveryratio3").ToString) = "", "NoChange", .Rows(0).Item("Deliveryratio3").ToString)
                                ntxtSLBM3.Text = IIf(Trim(.Rows(0).Item("SLBMratio3").ToString) = "", "NoChange", .Rows(0).Item("SLBMratio3").ToString)
                                ctxtvolbrokcode3.Text = .Rows(0).Item("Volbrokcode3").ToString.Trim
                                ctxtvolbrokcode4.Text = .Rows(0).Item("Volbrokcode4").ToString.Trim
                                ctxtldsubcode4.Text = .Rows(0).Item("LDsubbrokcode4").ToString.Trim
                                ntxtjobbing4.Text = IIf(Trim(.Rows(0).Item("Jobbingratio4").ToString) = "", "NoChange", .Rows(0).Item("Jobbingratio4").ToString)
                                ntxtfutures4.Text = IIf(Trim(.Rows(0).Item("Futuresratio4").ToString) = "", "NoChange", .Rows(0).Item("Futuresratio4").ToString)
                                ntxtoptions4.Text = IIf(Trim(.Rows(0).Item("Optionsratio4").ToString) = "", "NoChange", .Rows(0).Item("Optionsratio4").ToString)
                                ntxtdelivery4.Text = IIf(Trim(.Rows(0).Item("Deliveryratio4").ToString) = "", "NoChange", .Rows(0).Item("Deliveryratio4").ToString)
                                ntxtSLBM4.Text = IIf(Trim(.Rows(0).Item("SLBMratio4").ToString) = "", "NoChange", .Rows(0).Item("SLBMratio4").ToString)
                            End With
                        Else
                            ' Another firm's rows go only to the multi-firm grid for sub-brokers 3
                            ' and 4.
                            objMainForm.loUsrMultiFirm.grconMFSubbrk3and4.DataSource = dcustodianbranchcode.DefaultView
                        End If

                        ' As with the first grid, this view is locked on both branches.
                        grVwldsubbrk3and4.OptionsBehavior.Editable = False
                    End If
                End If
                dcustodianbranchcode = Nothing
                ' Runs after the first two loads and before the exchange query, so it sees
                ' sub-broker fields from this call but exchange fields from earlier state; for
                ' another firm ctxtsubcode1 is not set here, so whether it runs depends on what
                ' the box already held.
                If ctxtsubcode1.Text.Trim <> "" Then
                    SelctrecordsubbrkSelection()
                End If

                ' The third query reads the exchange-based rules, again chosen by whether pvalue
                ' is the selected firm.
                If pvalue = leldfirmname.EditValue Then
                    lscustodianbranchcode = ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + " INNER JOIN tblbranchmaster bm ON (bk.branchid=bm.branchid) "
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(ctxtldbranchcode.Text, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(ctxtldbranchcode.Text, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                ElseIf pvalue <> leldfirmname.EditValue Then
                    lscustodianbranchcode = ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    ' For another firm the branch filter uses pcombokey, as in the two queries
                    ' before it.
                    lscustodianbranchcode = lscustodianbranchcode + " WHERE bk.LDBranchCode='" + Replace(pcombokey, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + " AND bk.CompanyID='" + Replace(pvalue, "'", "''") + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + ""
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pcombokey, "'", "''") + "'"
                    lscustodianbranchcode = lscustodianbranchcode + "" + Replace(pvalue, "'", "''") + ""
                End If

                ' The last random suffix drawn here is what gblstrRandomNo holds when the method
                ' returns.
                If IsEncryption = 1 Then
                    gblstrRandomNo = CStr(Rnd())
                    lscustodianbranchcode = lscustodianbranchcode + "" + gblstrRandomNo
                    Logger.WriteLog(LogCategory.INFO, "Original sqldata " & lscustodianbranchcode)
                    lscustodianbranchcode = CommonCryptoEngine.EncryptSql(lscustodianbranchcode, "<SQL_ENCRYPTION_KEY>")
                End If
                dcustodianbranchcode = objLDBranchDetails.GetLDBranchDetails(lscustodianbranchcode, objclsGlobal.Gblstrlogintype, objclsGlobal.GblstrUserCode, objclsGlobal.GblvisitId(0), lstype, IsEncryption)
                If Not dcustodianbranchcode Is Nothing Then
                    If dcustodianbranchcode.Rows.Count > 0 Then
                        ' The grid is bound for either firm, but the rule text boxes are filled
                        ' only for the selected firm, from Rows(0).
                        If pvalue = leldfirmname.EditValue Then
                            grConldexchbase.DataSource = dcustodianbranchcode.DefaultView
                        Else
                            objMainForm.loUsrMultiFirm.grConMFExchbase.DataSource = dcustodianbranchcode.DefaultView
                        End If
                        ' This locks this control's exchange grid view whichever grid was bound.
                        grVwldexchbase.OptionsBehavior.Editable = False
                        If pvalue = leldfirmname.EditValue Then
                            ctxtldcashsegment.Text = dcustodianbranchcode.Rows(0).Item("LDCashsement").ToString.Trim
                            ' Column names such as "LDFutur&Optiontrades" and "LDCashsement" must
                            ' match the result exactly, or Item throws into the Catch block.
                            ctxtldfuturestrades.Text = dcustodianbranchcode.Rows(0).Item("LDFutur&Optiontrades").ToString.Trim
                            ctxtldoptiontrades.Text = dcustodianbranchcode.Rows(0).Item("LDOptiontrades").ToString.Trim
                            ctxtNiftyRules.Text = dcustodianbranchcode.Rows(0).Item("NiftyRules").ToString.Trim
                            ctxtBankRules.Text = dcustodianbranchcode.Rows(0).Item("BankRules").ToString.Trim
                            ctxtStockRules.Text = dcustodianbranchcode.Rows(0).Item("StockRules").ToString.Trim
                            ctxtLDSLBMTrade.Text = dcustodianbranchcode.Rows(0).Item("LDMSLBMTrade").ToString.Trim
                        End If
                    End If
                End If
                dcustodianbranchcode = Nothing
                ' Because this runs last, a matching condition disables all four sub-broker
                ' groups, overriding the enabling done after the first load, and also locks both
                ' multi-firm sub-broker grid views.
                If Functions(16) = "" Then
                    If objclsGlobal.Gblstrlogintype <> "" Then
                        grpldsubbrokerdetailes1.Enabled = False
                        grpldsubbrokerdetailes2.Enabled = False
                        grpldsubbrokerdetailes3.Enabled = False
                        grpldsubbrokerdetailes4.Enabled = False
                        grVwldsubbrk1and2.OptionsBehavior.Editable = False
                        grVwldsubbrk3and4.OptionsBehavior.Editable = False
                        ' The multi-firm views are locked here even when this call bound only this
                        ' control's grids.
                        objMainForm.loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = False
                        objMainForm.loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = False
                    End If
                End If
                dcustodianbranchcode = Nothing
            End If
        Catch ex As Exception
            ' The exception is passed to LCWManagePageError as an Object and then cast back into
            ' ex; nothing after the Try uses it, so any failure above ends the method with the
            ' fields filled up to that point.
            Dim objec As Object = ex
            LCWManagePageError(objec, Nothing)
            ex = DirectCast(objec, Exception)
        End Try
    End Sub
End Class
