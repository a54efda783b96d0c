' Loads the multi-firm part of the client master for one firm code. SetMultiFirmDetails first
' enables editing on the multi-firm grid views. For clients whose bank flag is not DEMAT, it then
' copies the bank details already entered on the local-details control into row 0 of the
' multi-firm bank grid. Each remaining grid is then filled from a query over
' ff_clientmaster_multifirm table functions, passed to SetGridControl. A firm flag read partway
' through decides whether the delivery, jobbing, extras, turnover and carry queries keep only
' flagged rows, and AppendCondition splices extra filters in front of their Order By clause.
' Option Compare Text makes the = and <> string tests here, such as the account-type and flag
' checks, case-insensitive.
Option Compare Text

Imports System.Data.OracleClient
Imports CCMService
Imports CCMService.Common
Imports ZENSATRO.CCMModels
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Set MultiFirm Details"
    ''' <summary>
    ''' Fills every multi-firm grid for lcFirmcode in a fixed order: bank details, exchange
    ''' settings, other details, segment, exchange base and product. It then reads the firm flag,
    ''' which must come before the delivery, jobbing, extras, turnover and carry grids because their
    ''' filter depends on it. Sub-broker ranges and user-defined details follow. Repository editors,
    ''' grid features, grouping and merging all come from the owning loUsrClientMaster.
    ''' </summary>
    Public Sub SetMultiFirmDetails(ByVal lcFirmcode As String)
        Dim lcQuerystring As String = String.Empty
        Dim lcMessage As String = String.Empty
        Dim lcUserType As String = String.Empty
        Dim lcBankFlag As String = String.Empty
        Dim liStatus As Integer = 0
        Dim liRowindex As Integer = 0
        Try
            ' Editing is switched on for the grid views before any data is loaded, so that the
            ' row-0 SetRowCellValue writes and the later lookups act on editable views.
            grVwMultifirmDetails.OptionsBehavior.Editable = True

            grVwMFJobbing.OptionsBehavior.Editable = True

            grVwMFExchRelatedsett.OptionsBehavior.Editable = True
            grVwMFBankDetails.OptionsBehavior.Editable = True
            grVwMFCarry.OptionsBehavior.Editable = True
            grVwMFProduct.OptionsBehavior.Editable = True
            grVwMFDpDetails.OptionsBehavior.Editable = True
            grVwMFExtra.OptionsBehavior.Editable = True

            grVwMFSegment.OptionsBehavior.Editable = True
            grVwMFTurn.OptionsBehavior.Editable = True
            grVwMFExchbase.OptionsBehavior.Editable = True
            grVwMFSubbrk1and2.OptionsBehavior.Editable = True
            grVwMFSubbrk3and4.OptionsBehavior.Editable = True
            grvwmfotherdet.OptionsBehavior.Editable = True
            grVwMFUserDefine.OptionsBehavior.Editable = True

            ' The DEMAT case only makes the DP and local bank grids editable; every other bank
            ' flag also locks the bank and DP panels, resets their grids and carries bank details
            ' across.
            If loUsrClientMaster.gcClientBankFlag <> clsConstants.BankFlag_DEMAT Then
                grVwMFDpDetails.OptionsBehavior.Editable = True
                loUsrClientMaster.loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = True
                ' When no bank name is chosen on the local-details control yet, the multi-firm
                ' bank editors get defaults: product 0, account type current, POA flag No and
                ' default mode Pay.
                If loUsrClientMaster.loUsrLDDetails.leldbankname.Text.ToString.Trim = "" Then
                    Select Case 1
                        Case = 1
                            Me.leMFbankproduct.EditValue = 0

                            Me.leMFbankproduct.Text = "0"
                            Me.leMFbankactype.EditValue = clsConstants.BankAcType_CUR
                            Me.leMFbankactype.Text = clsConstants.BankAcType_CUR
                            loUsrClientMaster.loUsrLDDetails.leldbankpoaflag.Text = clsConstants.AgreeNo
                            loUsrClientMaster.loUsrLDDetails.leldbankpoaflag.EditValue = clsConstants.AgreeNo
                            Me.leMFBankdefaultmode.EditValue = clsConstants.BankDefault_Pay
                            Me.leMFBankdefaultmode.Text = clsConstants.BankDefault_Pay

                        Case = 2
                    End Select

                End If

                ' The panels are disabled and the bank and DP tables reset before the repositories
                ' are refreshed, so the bank grid is rebuilt from the local-details values below
                ' rather than from earlier edits.
                pnlMFBankDet.Enabled = False
                pnlMFDPDet.Enabled = False
                loUsrClientMaster.ResetGrid(clsConstants.Table_Bankdetails)
                loUsrClientMaster.ResetGrid(clsConstants.Table_Dpdetails)
                loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoBankName, RepoDisplayMember)
                loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoYesNo, RepoDisplayMember)
                loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoBankProduct, RepoDisplayMember)
                loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoDefaultMode, RepoDisplayMember)

                ' Binds the refreshed repositories from loUsrClientMaster to the bank name, POA,
                ' closure flag and default-mode columns, so these cells show lookup editors
                ' instead of raw codes.
                With grVwMFBankDetails
                    .Columns(clsConstants.cl_Grid_LD_BankName).ColumnEdit = loUsrClientMaster.repoMFBankName
                    .Columns(clsConstants.bankpoaflag).ColumnEdit = loUsrClientMaster.repoMFYesNo
                    .Columns(clsConstants.ClosureFlag).ColumnEdit = loUsrClientMaster.repoMFClosureFlag
                    .Columns(clsConstants.cl_Grid_Bankdefaultmode).ColumnEdit = loUsrClientMaster.repoMFBankDefaultMode
                End With
                loUsrClientMaster.SetCLmastGridFeatures(grVwMFBankDetails)

                ' Copying happens only when the local bank grid has a row, loUsrClientMaster
                ' allows bank details to be set and a bank name is chosen. VB's And evaluates all
                ' three tests even when an earlier one is false.
                If loUsrClientMaster.loUsrLDDetails.grVwldbankdetails.RowCount > 0 And loUsrClientMaster.gcAllowBankDetailsSet And loUsrClientMaster.loUsrLDDetails.leldbankname.Text.ToString.Trim <> "" Then
                    leMFbankname.EditValue = loUsrClientMaster.loUsrLDDetails.leldbankname.EditValue
                    leMFbankname.Text = loUsrClientMaster.loUsrLDDetails.leldbankname.Text
                    leMFbankpoa.EditValue = loUsrClientMaster.loUsrLDDetails.leldbankpoaflag.EditValue
                    leMFbankpoa.Text = loUsrClientMaster.loUsrLDDetails.leldbankpoaflag.Text
                    ' The product is forced to 0 on the editor, while the grid cell further down
                    ' keeps any product it already has.
                    leMFbankproduct.EditValue = 0
                    leMFbankproduct.Text = "0"
                    leMFBankdefaultmode.Text = loUsrClientMaster.loUsrLDDetails.leldbankdefaultmode.Text
                    ctxtMFbankmicr.Text = loUsrClientMaster.loUsrLDDetails.ctxtldbankmicrcode.Text
                    ctxtMFbankacno.Text = loUsrClientMaster.loUsrLDDetails.ctxtldbankacno.Text
                    ctxtMFbankbrcode.Text = loUsrClientMaster.loUsrLDDetails.ctxtldbankbranchcode.Text

                    With grVwMFBankDetails
                        ' All writes go to row 0, the primary bank row. The cheque name is read
                        ' from row 0 of the local bank grid, which the RowCount test above
                        ' guarantees exists.
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_BankCode, loUsrClientMaster.loUsrLDDetails.leldbankname.EditValue.ToString)
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_BankName, loUsrClientMaster.loUsrLDDetails.leldbankname.Text.ToString)
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_BankAcno, loUsrClientMaster.loUsrLDDetails.ctxtldbankacno.Text)
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_Chequename, loUsrClientMaster.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, clsConstants.cl_Grid_LD_Chequename).ToString())
                        ' A cheque name longer than 70 characters gives an error at Oracle level
                        If (Len(RTrim(loUsrClientMaster.loUsrLDDetails.ctxtchqprintname.Text))) > 70 Then
                            ' The length is tested on the right-trimmed text, but the cut is taken
                            ' from the raw text. Because the trimmed length exceeds 70, the raw
                            ' text has at least 71 characters, so Substring(0, 70) cannot overrun.
                            ' For example, a 75-character name keeps its first 70 characters,
                            ' minus any trailing spaces.
                            .SetRowCellValue(0, clsConstants.cl_Grid_LD_ChqPrintName, RTrim(loUsrClientMaster.loUsrLDDetails.ctxtchqprintname.Text.Substring(0, 70)))
                        Else
                            .SetRowCellValue(0, clsConstants.cl_Grid_LD_ChqPrintName, RTrim(loUsrClientMaster.loUsrLDDetails.ctxtchqprintname.Text))
                        End If
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_bankmicrcode, ctxtMFbankmicr.Text)
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_bankbranchcode, ctxtMFbankbrcode.Text)
                        ' Row 0 is stamped with clFlag 0 and closure flag "0", which marks the
                        ' account as not closed.
                        .SetRowCellValue(0, clsConstants.clFlag, 0)

                        .SetRowCellValue(0, clsConstants.ClosureFlag, "0")

                        ' A bank product already in the row is kept; only a blank cell is filled
                        ' from row 0 of the local bank grid.
                        If (.GetRowCellValue(0, clsConstants.cl_Grid_LD_BankProduct)).ToString.Trim = "" Then
                            .SetRowCellValue(0, clsConstants.cl_Grid_LD_BankProduct, loUsrClientMaster.loUsrLDDetails.grVwldbankdetails.GetRowCellValue(0, clsConstants.cl_Grid_LD_BankProduct).ToString())
                        End If
                        .SetRowCellValue(0, clsConstants.cl_Grid_LD_BankAcctype, loUsrClientMaster.loUsrLDDetails.leldbankactype.Text)
                        ' Maps the account type to a number stored in mnBankAccountType: current
                        ' gives 1, savings 2 and NRE 3. Any other text leaves mnBankAccountType at
                        ' whatever value it held before, and that value is what gets written to
                        ' the flag column below.
                        If (.GetRowCellValue(0, clsConstants.cl_Grid_LD_BankAcctype)).ToString.Trim = clsConstants.BankAcType_CUR Then
                            loUsrClientMaster.mnBankAccountType = 1
                        ElseIf (.GetRowCellValue(0, clsConstants.cl_Grid_LD_BankAcctype)).ToString.Trim = clsConstants.BankAcType_SAV Then
                            loUsrClientMaster.mnBankAccountType = 2
                        ElseIf (.GetRowCellValue(0, clsConstants.cl_Grid_LD_BankAcctype)).ToString.Trim = clsConstants.BankAcType_NRE Then
                            loUsrClientMaster.mnBankAccountType = 3
                        End If
                        .SetRowCellValue(0, clsConstants.bankpoaflag, leMFbankpoa.Text)
                        .SetRowCellValue(0, clsConstants.flag, loUsrClientMaster.mnBankAccountType)
                        .SetRowCellValue(0, clsConstants.cl_Grid_Bankdefaultmode, loUsrClientMaster.loUsrLDDetails.leldbankdefaultmode.Text)

                        ' Row 0 is marked as the primary bank account, and its display order gets
                        ' 0 only when it is blank, so an existing order is not overwritten.
                        .SetRowCellValue(0, clsConstants.ColumnPrimaryFlag, 1)
                        If (.GetRowCellValue(0, clsConstants.ColumnDisplayOrder)).ToString.Trim = "" Then
                            .SetRowCellValue(0, clsConstants.ColumnDisplayOrder, 0)
                        End If

                    End With
                End If
            Else
                ' For DEMAT clients only editability is set; no bank data is copied and the bank
                ' and DP panels are left as they are.
                grVwMFDpDetails.OptionsBehavior.Editable = True
                loUsrClientMaster.loUsrLDDetails.grVwldbankdetails.OptionsBehavior.Editable = True
            End If

            Dim lodataTable As DataTable
            ' Exchange Related Setting grid details
            lcQuerystring = "select * from table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "')) "

            ' Exchange-related settings are loaded only when the grid has no rows yet for this
            ' firm code, so calling the method again for the same firm does not duplicate them.
            If loUsrClientMaster.IsFirmPresent(grConMFExchRelatedsett, ClsObjects.ClientFirmPackage.Column_ClientCode, lcFirmcode) = False Then

                ' When IsDatabaseCommitted is 1, a fresh Rnd() value is stored in
                ' gcSelectedClientCode and appended as a clientcode <> filter. The query is logged
                ' and then passed through CommonCryptoEngine.EncryptSql with "2" before use. The
                ' same block recurs before each later query.
                If IsDatabaseCommitted = 1 Then
                    gcSelectedClientCode = Rnd()
                    lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                    Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                    lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
                End If

                ' This direct fetch only serves the row-count test below; SetGridControl runs the
                ' same query again to load the grid.
                lodataTable = ClsDatabase.InstanceGetDataTable(lcQuerystring, ConnectionString, Connection, arsorapara(0), lcMessage, IsDatabaseCommitted)

                lodataTable.Dispose()
                If lodataTable.Rows.Count > 0 Then
                    'Sets the gridview property
                    SetGridControl(lcQuerystring, lcMessage, grConMFExchRelatedsett, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)
                    ' Hidden exchange-setting columns get the Yes/No lookup editor and the Series
                    ' column gets repoMFDate. This happens only when the query returned rows.
                    For Each column As DevExpress.XtraGrid.Columns.GridColumn In grVwMFExchRelatedsett.Columns.Where(Function(c) Not c.Visible).Select(Function(c) c)
                        column.ColumnEdit = loUsrClientMaster.repoMFYesNo
                    Next
                    grVwMFExchRelatedsett.Columns("Series").ColumnEdit = loUsrClientMaster.repoMFDate
                End If
                'Group by the splited value
                loUsrClientMaster.SetGroupingByColumn(grConMFExchRelatedsett, ClsObjects.ClientFirmPackage.Column_ClientCode)
            End If

            ' Other Details
            lcQuerystring = "Select " & loUsrClientMaster.OtherDetailsColumns & ", clt_oth_relatemgr_introducer_code as ""dp_relatemgrempcode"", clt_oth_introducer_remarks as ""dp_references"""
            ' DECODE turns 'I' into IFA and 'R' into BFA; any other sub-advisor code gives null.
            lcQuerystring &= ", Decode(clt_oth_subadvisor,'I','IFA','R','BFA') as ""dp_subadvisor"""
            lcQuerystring &= ", clt_oth_subadvisor_subbroker_code as ""dp_subadvisorempcode"""
            ' Branch and family codes from the local-details control are used only when both the
            ' branch-wise and family-wise flags are Yes; otherwise both columns are null.
            If gcBranchWiseFlag = clsConstants.AgreeYes And gcFamilyWiseFlag = clsConstants.AgreeYes Then
                lcQuerystring = lcQuerystring & ", '" & loUsrClientMaster.loUsrLDDetails.ctxtldbranchcode.Text.Trim().Replace("'", "''") &
                    "' as ""dp_branchcode"", '" & loUsrClientMaster.loUsrLDDetails.ctxtldfamilycode.Text.Trim().Replace("'", "''") & "' as ""dp_familycode"""
            Else
                lcQuerystring &= ", null as ""dp_branchcode"", null as ""dp_familycode"""
            End If
            lcQuerystring &= ", clt_ia_flag as ""dp_ia_flag"", clt_ia_name as ""dp_ia_name"""
            lcQuerystring &= ", clt_ia_sebireg_number as ""dp_ia_sebireg_number"", clt_ia_amfiregn_number as ""dp_ia_amfiregn_number"""
            lcQuerystring = lcQuerystring & ", '" & loUsrClientMaster.loUsrKRADetails.ctxtfhkraapplno.Text.Trim().Replace("'", "''") & "' as ""dp_kraapplno"""
            lcQuerystring &= ", clt_oth_adinfo_flag as ""dp_adinfoflag"""
            lcQuerystring &= ", clt_oth_adinfo_frdt as ""dp_adinfofrdt"""
            lcQuerystring &= ", clt_oth_adinfo_todt as ""dp_adinfotodt"""
            ' A null segment-client flag is reported as 'N'.
            lcQuerystring &= ", nvl(clt_csg_cl_mnmf_client,'N') as ""dp_cl_segmnt_client"""
            lcQuerystring = lcQuerystring & ", '" & loUsrClientMaster.loUsrLDDetails.ctxtldowncode.Text.Trim().Replace("'", "''") &
                "' as ""dp_owncode"", '" & loUsrClientMaster.loUsrLDDetails.ctxtldterminalID.Text.Trim().Replace("'", "''") &
                "' as ""dp_terminalid"", '" & loUsrClientMaster.loUsrLDDetails.ctxtchqprintname.Text.Trim().Replace("'", "''") & "' as ""dp_chqprintname"""
            lcQuerystring &= ",'" & loUsrClientMaster.loUsrLDDetails.leldclientriskprofile.EditValue &
                "' as ""dp_riskprofile"", '" & loUsrClientMaster.loUsrLDDetails.leldauthorizationtype.EditValue.Trim &
                "' as ""dp_authorizationtype"", '" & loUsrClientMaster.loUsrGenInfo.ctxtgstnumber.Text.Replace("'", "''") &
                "' as ""dp_gstnumber"", '" & loUsrClientMaster.loUsrGenInfo.leservicebranch.EditValue.Trim & "' as ""dp_servicebranch"""
            ' The family checkbox becomes AgreeYes when checked and AgreeNo otherwise; the mobile
            ' and email family values are upper-cased.
            lcQuerystring &= ", '" & IIf(loUsrClientMaster.loUsrLDDetails.chkldfamily.CheckState = CheckState.Checked, clsConstants.AgreeYes, clsConstants.AgreeNo) &
                "' as ""dp_familyflag"", '" & loUsrClientMaster.loUsrLDDetails.leldmobilefamily.EditValue.ToUpper &
                "' as ""dp_mobilefamily"", '" & loUsrClientMaster.loUsrLDDetails.ctxtmobileauthperson.Text.Trim().Replace("'", "''") & "' as ""dp_mobileauthperson"""
            lcQuerystring &= ", '" & loUsrClientMaster.loUsrLDDetails.leldEmailFamily.EditValue.ToUpper &
                "' as ""dp_emailfamily"", '" & loUsrClientMaster.loUsrLDDetails.ctxtemailauthperson.Text.Trim().Replace("'", "''") & "' as ""dp_emailauthperson"""
            lcQuerystring &= " From Table(Ff_Clientmaster_Multifirm.Fn_Cltmstotherdet())"
            lcQuerystring &= " Where rownum = 1"

            ' This query already ends in "Where rownum = 1", so the extra filter is joined with
            ' And rather than Where.
            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " And clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If

            SetGridControl(lcQuerystring, lcMessage, grconmfotherdet, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)
            loUsrClientMaster.SetGridFeatures(clsConstants.clOthers)

            grVwMultifirmDetails.OptionsBehavior.Editable = True
            ' The client code column stays read-only while the rest of the grid remains editable,
            ' since grouping and firm lookups are keyed on it.
            grVwMultifirmDetails.Columns(ClsObjects.ClientFirmPackage.Column_ClientCode).OptionsColumn.AllowEdit = False

            ' Segment Grid
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_Segment &
            "," & ClsObjects.ClientFirmPackage.Column_marginflag &
            " from table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If

            SetGridControl(lcQuerystring, lcMessage, grConMFSegment, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' Column index 2 is the margin flag, the third column selected above, and it gets the
            ' Yes/No editor.
            grVwMFSegment.Columns(2).ColumnEdit = loUsrClientMaster.repoMFYesNo
            loUsrClientMaster.SetGridFeatures(clsConstants.clSegments)

            ' Exchange Base
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_exchbase &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "')) "

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grConMFExchbase, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)
            loUsrClientMaster.SetGridFeatures(clsConstants.clexchbase)

            ' Product
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_productflag &
            ", " & ClsObjects.ClientFirmPackage.Column_producttype &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grConMFProduct, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)
            With grVwMFProduct
                ' Column 1 is the product flag and column 2 the product type. Row 0's product flag
                ' is set to Yes, which needs the grid to have at least one row.
                .Columns(1).ColumnEdit = loUsrClientMaster.repoMFYesNo
                .Columns(2).ColumnEdit = loUsrClientMaster.repoMFProductType
                .SetRowCellValue(0, ClsObjects.ClientFirmPackage.Column_productflag, clsConstants.AgreeYes)
            End With

            ' Firm flag
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_Flag &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "')) "

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            ' Reads the firm flag from the first row only. When no row comes back, lcBankFlag
            ' stays empty and the following grids are not filtered.
            lodataTable = ClsDatabase.InstanceGetDataTable(lcQuerystring, ConnectionString, Connection, arsorapara(0), lcMessage, IsDatabaseCommitted)
            If lodataTable.Rows.Count > 0 Then
                lcBankFlag = lodataTable.Rows(0)(ClsObjects.ClientFirmPackage.Column_Flag).ToString().Trim()
            End If
            lodataTable.Dispose()
            lodataTable = Nothing

            ' Delivery Details
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_delyvryflag &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"
            ' When the firm flag is No, only rows whose flag is 'Y' are kept, with a null flag
            ' counted as 'N'. For example, rows with flags Y, N and null leave only the Y row. The
            ' same rule is applied to the jobbing, extras, turnover and carry queries.
            If lcBankFlag = clsConstants.AgreeNo Then
                lcQuerystring &= " Where nvl(" & ClsObjects.ClientFirmPackage.Column_Flag & ",'N') = 'Y'"
            End If
            lcQuerystring &= " Order By " & ClsObjects.ClientFirmPackage.Column_delyvryflag

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                ' The query already ends with Order By, so AppendCondition inserts the client code
                ' filter before it. The third argument says whether a Where clause was already
                ' added, which decides between And and Where.
                lcQuerystring = AppendCondition(lcQuerystring, "clientcode <> " & gcSelectedClientCode, lcBankFlag = clsConstants.AgreeNo)
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grConMFDelivery, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' Jobbing
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_jobbingflag &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"
            If lcBankFlag = clsConstants.AgreeNo Then
                lcQuerystring &= " Where nvl(" & ClsObjects.ClientFirmPackage.Column_Flag & ",'N') = 'Y'"
            End If
            lcQuerystring &= " Order By " & ClsObjects.ClientFirmPackage.Column_jobbingflag

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = AppendCondition(lcQuerystring, "clientcode <> " & gcSelectedClientCode, lcBankFlag = clsConstants.AgreeNo)
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If

            SetGridControl(lcQuerystring, lcMessage, grConMFJobbing, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)
            ' Refreshes the feed lookup repository with AgreeYes and an empty value once the
            ' jobbing grid is loaded.
            loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.FeedRepoValue, RepoDisplayMember, clsConstants.AgreeYes, "")

            ' Extras
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_extraflag &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"
            If lcBankFlag = clsConstants.AgreeNo Then
                lcQuerystring &= " Where nvl(" & ClsObjects.ClientFirmPackage.Column_Flag & ",'N') = 'Y'"
            End If
            lcQuerystring &= " Order By " & ClsObjects.ClientFirmPackage.Column_extraflag

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = AppendCondition(lcQuerystring, "clientcode <> " & gcSelectedClientCode, lcBankFlag = clsConstants.AgreeNo)
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grConMFExtra, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' Turnover volume
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_Turnvolperday &
               " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"
            If lcBankFlag = clsConstants.AgreeNo Then
                lcQuerystring &= " Where nvl(" & ClsObjects.ClientFirmPackage.Column_Flag & ",'N') = 'Y'"
            End If
            lcQuerystring &= " Order By " & ClsObjects.ClientFirmPackage.Column_Turnvolperday

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = AppendCondition(lcQuerystring, "clientcode <> " & gcSelectedClientCode, lcBankFlag = clsConstants.AgreeNo)
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grConMFTurn, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' Carry grid
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_carryflag &
              " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))  "
            If lcBankFlag = clsConstants.AgreeNo Then
                lcQuerystring &= " Where nvl(" & ClsObjects.ClientFirmPackage.Column_Flag & ",'N') = 'Y'"
            End If
            lcQuerystring &= " Order By " & ClsObjects.ClientFirmPackage.Column_carryflag

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = AppendCondition(lcQuerystring, "clientcode <> " & gcSelectedClientCode, lcBankFlag = clsConstants.AgreeNo)
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grConMFCarry, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)
            lodataTable = Nothing

            ' Consolidate Sub-Broker Range 1 & 2
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_consolidate_sublimit_1_2 &
            " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "')) "

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grconMFSubbrk1and2, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' Consolidate Sub-Broker Range 3 & 4
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_consolidate_sublimit_3_4 &
                 " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grconMFSubbrk3and4, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' User defined details
            lcQuerystring = "Select " & ClsObjects.ClientFirmPackage.Column_ClientCode & ", " & ClsObjects.ClientFirmPackage.Column_userdefine &
                 " From table(ff_clientmaster_multifirm.fn_clientfett('" & lcFirmcode & "'))"

            If IsDatabaseCommitted = 1 Then
                gcSelectedClientCode = Rnd()
                lcQuerystring = lcQuerystring & " Where clientcode <> " & gcSelectedClientCode
                Logger.WriteLog(LogCategory.DebugRefactored, "So Modifing the query " & lcQuerystring)
                lcQuerystring = CommonCryptoEngine.EncryptSql(lcQuerystring, "2")
            End If
            SetGridControl(lcQuerystring, lcMessage, grconMFUserDefine, ClsObjects.ClientFirmPackage.Column_ClientCode, True, True, lcFirmcode, IsDatabaseCommitted)

            ' When SetGridControl left no user-defined rows for this firm, the same query is
            ' fetched again with Nothing for the committed flag. A remark row is added, the table
            ' is bound directly to the grid, and it is merged back in through loUsrClientMaster.
            If loUsrClientMaster.IsFirmPresent(grconMFUserDefine, ClsObjects.ClientFirmPackage.Column_ClientCode, lcFirmcode) = False Then
                lodataTable = ClsDatabase.InstanceGetDataTable(lcQuerystring, ConnectionString, Connection, arsorapara(0), lcMessage, Nothing)
                If lodataTable IsNot Nothing AndAlso lodataTable.Rows.Count > 0 Then
                    loUsrClientMaster.AddRemarkRow(lodataTable)
                    loUsrClientMaster.loUsrMultiFirm.grconMFUserDefine.DataSource = lodataTable.DefaultView
                    loUsrClientMaster.SetCLmastGridFeatures(loUsrClientMaster.loUsrMultiFirm.grVwMFUserDefine)
                    loUsrClientMaster.MergeData(grconMFUserDefine, lodataTable)
                End If
                ' Grouping by client code is applied whether or not the fetch returned rows; the
                ' table is disposed only after it has been bound and merged.
                loUsrClientMaster.SetGroupingByColumn(grconMFUserDefine, ClsObjects.ClientFirmPackage.Column_ClientCode)
                If lodataTable IsNot Nothing Then
                    lodataTable.Dispose()
                End If
            End If

            ' The series, Yes/No and default-mode repositories are refreshed once more at the end,
            ' after all grids are bound.
            loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoSeries, RepoDisplayMember)
            loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoYesNo, RepoDisplayMember)
            loUsrClientMaster.SetRepoGridLookupEdit(clsConstants.RepoDefaultMode, RepoDisplayMember)
        Catch ex As Exception
            ' Any exception stops loading at that point, so grids later in the sequence keep their
            ' previous contents, and the error goes to ReportError.
            ReportError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds lcCondition to lcQuery, putting it before the last " Order By " (matched
    ''' case-insensitively) so the clause stays valid SQL. lbHasWhere picks the joiner: " And " when
    ''' a Where already exists, " Where " when it does not. When no Order By is found, the clause is
    ''' simply appended.
    ''' </summary>
    Private Shared Function AppendCondition(ByVal lcQuery As String, ByVal lcCondition As String, ByVal lbHasWhere As Boolean) As String
        Dim liOrderPos As Integer = lcQuery.LastIndexOf(" Order By ", StringComparison.OrdinalIgnoreCase)
        Dim lcClause As String = If(lbHasWhere, " And ", " Where ") & lcCondition
        If liOrderPos < 0 Then
            Return lcQuery & lcClause
        End If
        ' Example: "Select a From t Order By a" with condition "c <> 1" and lbHasWhere False
        ' becomes "Select a From t Where c <> 1 Order By a"; with lbHasWhere True the inserted
        ' text would start with " And " instead.
        Return lcQuery.Substring(0, liOrderPos) & lcClause & lcQuery.Substring(liOrderPos)
    End Function
#End Region

End Class
