' Loads branch master records into this form. One routine binds the whole branch table to the grid
' and navigator. The other fills every edit control for one branch code, ticks the firms that
' branch belongs to, and binds its segment history. Each query text comes from getLDBranchMaster
' or getALLFirmnumber with a numeric mode and is run through DBCommonFunction.GetDataTable using
' the shared connection settings in CommonStaticFields. Option Compare Text makes every string =
' comparison below case-insensitive, so the flag checks and the DBType test ignore letter case.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Common.Cache
Imports CCMService.Common.DAO
Imports CCMService.Entity.ConfigEntity
Imports CCMService.Entity.LeadEntity
Imports DevExpress.Tutorials
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraBars.TabFormControl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraScheduler.Drawing
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Binds the branch list held in dtldbranch to the main grid, and to the navigator only when
    ''' that table has rows.
    ''' </summary>
    Private Sub fillbranchdetailswithgrid()
        Try
            Dim CityQry As String = ""
            CityQry = getLDBranchMaster(CommonStaticFields.LogInID, 5, "", "", "", "", CommonStaticFields.DBType)        'get all branches streammed with their firms
            ' The grid is bound even when the table is empty, so it shows no rows instead of stale
            ' data.
            grconldbranchdetails.DataSource = dtldbranch.DefaultView

            ' With zero rows, DNFillDisplay keeps its previous source and no navigation hint is
            ' shown.
            If dtldbranch.Rows.Count > 0 Then

                DNFillDisplay.DataSource = dtldbranch.DefaultView
                CommonStaticFields.ShowNavigationHint(grvwldbranchdetails)
            End If


        Catch ex As Exception
            ' Any failure, including dtldbranch being Nothing, is shown to the user instead of
            ' being rethrown.
            CommonStaticFields.showMessage(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the detail controls for branch brcode from the first row returned, marks that branch's
    ''' firms in the firm grid, and loads its segment history, falling back to a second combined
    ''' query when the history query returns no rows.
    ''' </summary>
    Private Sub fillbranchindividualdetailsingrid(ByVal brcode As String, Optional ByVal CurrentDb As String = Nothing)
        Try
            Dim branchdetailsqry As String = String.Empty
            Dim DTBranchDet As DataTable, dtfirm As DataTable, msg As String = String.Empty
            ' Normalises an omitted database name to an empty string, so every getLDBranchMaster
            ' call below gets a string and never Nothing.
            If CurrentDb Is Nothing Then CurrentDb = ""

            branchdetailsqry = getLDBranchMaster(CommonStaticFields.LogInID, 5, brcode, "", CurrentDb, "", CommonStaticFields.DBType)
            ' msg is passed to GetDataTable on every call here but is never read afterwards, so
            ' only a Nothing or empty table changes the flow.
            DTBranchDet = DBCommonFunction.GetDataTable(branchdetailsqry, CommonStaticFields.ConnectionString, CommonStaticFields.ServerType, CommonStaticFields.MessQType(0), msg, CommonStaticFields.DBType)

            ' If no row is found, every control keeps its previous value and neither the firm grid
            ' nor the segment grid is touched.
            If DTBranchDet IsNot Nothing Then
                If DTBranchDet.Rows.Count > 0 Then

                    ' Only row 0 feeds the text and lookup controls. The remaining rows are used
                    ' only for their FIRM_ID in the firm loop below.
                    ctxtbranchcode.Text = DTBranchDet.Rows(0)("BRANCH_CODE").ToString()
                    ctxtbranchname.Text = DTBranchDet.Rows(0)("NAME").ToString()
                    ctxtbranchaddress1.Text = DTBranchDet.Rows(0)("ADDRESS1").ToString()
                    ctxtbranchaddress2.Text = DTBranchDet.Rows(0)("ADDRESS2").ToString()
                    ctxtbranchaddress3.Text = DTBranchDet.Rows(0)("ADDRESS3").ToString()

                    ctxtauthorisedsign1.Text = DTBranchDet.Rows(0)("AUTHORISED_SIGN1").ToString()
                    ctxtauthorisedsign2.Text = DTBranchDet.Rows(0)("AUTHORISED_SIGN2").ToString()
                    ctxtbranchcontactperson.Text = DTBranchDet.Rows(0)("contact_person").ToString()
                    ctxtbranchemailaddress.Text = DTBranchDet.Rows(0)("email_address").ToString()
                    ctxtctclbranch.Text = DTBranchDet.Rows(0)("Ctcl_branch").ToString()
                    ctxtctcldealercode.Text = DTBranchDet.Rows(0)("Ctcl_dealer_code").ToString()
                    ctxtftpdiretory.Text = DTBranchDet.Rows(0)("FTPDIRECTORY").ToString()
                    ctxtipaddress.Text = DTBranchDet.Rows(0)("IPADDRESS").ToString()
                    ctxtmobileno.Text = DTBranchDet.Rows(0)("MOBILE_NUMBER").ToString()
                    ctxttelephoneno.Text = DTBranchDet.Rows(0)("TELEPHONE_NUMBER").ToString()
                    ' Lookup editors get both EditValue and Text from the same column, so the
                    ' shown text matches even if the value is not in the lookup's list.
                    lebranchcmsciti.EditValue = DTBranchDet.Rows(0)("branch_cms_citi").ToString()
                    lebranchcmsciti.Text = DTBranchDet.Rows(0)("branch_cms_citi").ToString()
                    lebranchcmshdfc.EditValue = DTBranchDet.Rows(0)("branch_cms_hdfc").ToString()
                    lebranchcmshdfc.Text = DTBranchDet.Rows(0)("branch_cms_hdfc").ToString()
                    lebranchcmsicici.EditValue = DTBranchDet.Rows(0)("branch_cms_icici").ToString()
                    lebranchcmsicici.Text = DTBranchDet.Rows(0)("branch_cms_icici").ToString()
                    lebranchcmsidbi.EditValue = DTBranchDet.Rows(0)("branch_cms_norbeno").ToString()
                    lebranchcmsidbi.Text = DTBranchDet.Rows(0)("branch_cms_norbeno").ToString()
                    lebranchcmsscb.EditValue = DTBranchDet.Rows(0)("branch_cms_scb").ToString()
                    lebranchcmsscb.Text = DTBranchDet.Rows(0)("branch_cms_scb").ToString()
                    lebranchcmsuti.EditValue = DTBranchDet.Rows(0)("branch_cms_uti").ToString()
                    lebranchcmsuti.Text = DTBranchDet.Rows(0)("branch_cms_uti").ToString()
                    ' Branch type, sub type, service branch and country are trimmed before
                    ' assignment, while the other lookup columns are used exactly as returned.
                    lebranchtype.EditValue = DTBranchDet.Rows(0)("branch_type").ToString().Trim()
                    lebranchtype.Text = DTBranchDet.Rows(0)("branch_type").ToString.Trim()
                    leregionalcode.EditValue = DTBranchDet.Rows(0)("IRA_REGIONAL_CODE").ToString()
                    leregionalcode.Text = DTBranchDet.Rows(0)("IRA_REGIONAL_CODE").ToString()
                    lebranchcmsyes.EditValue = DTBranchDet.Rows(0)("branch_cms_yes").ToString()
                    lebranchcmsyes.Text = DTBranchDet.Rows(0)("branch_cms_yes").ToString()
                    leBranchSubType.EditValue = DTBranchDet.Rows(0)("branch_sub_type").ToString.Trim()
                    leBranchSubType.Text = DTBranchDet.Rows(0)("branch_sub_type").ToString.Trim()
                    ctxtServiceBranch.Text = DTBranchDet.Rows(0)("SERVICE_BRANCH_CODE").ToString.Trim()

                    ' IIf evaluates both branches and returns Object. For example, a DBNull
                    ' DATE_OF_CLOSURE gives "" after ToString and Trim, so the control receives
                    ' the literal NULLTOREPLACE. Otherwise the raw column value is converted to
                    ' the control's text.
                    ddpbranchclosedate.Text = IIf(DTBranchDet.Rows(0)("DATE_OF_CLOSURE").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("DATE_OF_CLOSURE"))
                    ddpbranchopendate.Text = IIf(DTBranchDet.Rows(0)("date_of_opening").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("date_of_opening"))
                    cTxtCTCLFOCode.Text = IIf(DTBranchDet.Rows(0)("CTCL_FO_CODE").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("CTCL_FO_CODE"))
                    cTxtCTCLCurr.Text = IIf(DTBranchDet.Rows(0)("CTCL_CURR_BROK_CODE").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("CTCL_CURR_BROK_CODE"))
                    cTxtPrintBranch.Text = IIf(DTBranchDet.Rows(0)("Print_Branch").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("Print_Branch"))
                    leState.EditValue = DTBranchDet.Rows(0)("STATE").ToString()
                    leState.Text = DTBranchDet.Rows(0)("STATE").ToString()
                    leCity.EditValue = DTBranchDet.Rows(0)("CITY").ToString()
                    leCity.Text = DTBranchDet.Rows(0)("CITY").ToString()
                    leCountry.EditValue = DTBranchDet.Rows(0)("Country").ToString()
                    leCountry.Text = DTBranchDet.Rows(0)("Country").ToString.Trim()
                    ctxtPincode.Text = IIf(DTBranchDet.Rows(0)("PINCODE").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("PINCODE"))


                    SpNoOfCopies.Text = IIf(DTBranchDet.Rows(0)("NO_Of_Copies").ToString().Trim() = "", "NULLTOREPLACE", DTBranchDet.Rows(0)("NO_Of_Copies"))
                    lebranchkotak.EditValue = DTBranchDet.Rows(0)("Branch_Kotak").ToString()
                    lebranchkotak.Text = DTBranchDet.Rows(0)("Branch_Kotak").ToString()
                    ctxtLocationCode.Text = DTBranchDet.Rows(0)("LOCATION_CODE").ToString
                    ntxtLOCCode.Text = DTBranchDet.Rows(0)("LOC_CODE").ToString()
                    ' With Option Compare Text this match is case-insensitive. Any other value,
                    ' including DBNull, leaves the box unchecked.
                    If DTBranchDet.Rows(0)("DEFAULTBRANCH").ToString() = "CHECKDBENVI" Then
                        chkdefaultbranch.CheckState = CheckState.Checked
                    Else
                        chkdefaultbranch.CheckState = CheckState.Unchecked
                    End If


                    ' Same rule as the default-branch flag: only a case-insensitive match on
                    ' CHECKDBENVI checks the box.
                    If DTBranchDet.Rows(0)("BRANCHSTATUS").ToString() = "CHECKDBENVI" Then
                        chkbranchstatusactive.CheckState = CheckState.Checked
                    Else
                        chkbranchstatusactive.CheckState = CheckState.Unchecked
                    End If

                    ctxtPanNo.Text = DTBranchDet.Rows(0)("PAN_NO").ToString().Trim()
                    ctxtAPregno.Text = DTBranchDet.Rows(0)("Ap_reg_no").ToString.Trim

                    'fill firm for which Branch is selected

                    branchdetailsqry = getALLFirmnumber(CommonStaticFields.LogInID, 2, CommonStaticFields.DBType)
                    ' The firm list is fetched with its own mode argument of 2 and does not depend
                    ' on brcode. The branch rows decide which firms get ticked.
                    dtfirm = DBCommonFunction.GetDataTable(branchdetailsqry, CommonStaticFields.ConnectionString, CommonStaticFields.ServerType, CommonStaticFields.MessQType(0), msg, CommonStaticFields.DBType)
                    If dtfirm IsNot Nothing Then
                        If dtfirm.Rows.Count > 0 Then
                            grconldfirmname.DataSource = dtfirm.DefaultView
                            ' Column 0 is shown with the Repochk check editor and column 1 is
                            ' searched for firm IDs, so the firm query's column order matters.
                            grvwldfirmname.Columns(0).ColumnEdit = Repochk
                            ' Each branch row is handled separately, so a branch linked to three
                            ' firms ticks three firm rows.
                            For j = 0 To DTBranchDet.Rows.Count - 1
                                ' LocateByValue searches from row handle 0 in column 1 and returns
                                ' a negative handle when the FIRM_ID is not found, which skips
                                ' that firm.
                                Dim rowindex As Integer = grvwldfirmname.LocateByValue(0, grvwldfirmname.Columns(1), DTBranchDet.Rows(j)("FIRM_ID").ToString())
                                If rowindex >= 0 Then
                                    ' The view is made editable only while the two cells are
                                    ' written, and is left read-only for the user afterwards.
                                    grvwldfirmname.OptionsBehavior.Editable = True
                                    grvwldfirmname.SetRowCellValue(rowindex, grvwldfirmname.Columns("BNH_SUCCESSFLAG"), 1)
                                    grvwldfirmname.SetRowCellValue(rowindex, grvwldfirmname.Columns("DEFAULTFIRM"), "CHECKDBENVI")
                                    grvwldfirmname.OptionsBehavior.Editable = False
                                End If
                            Next
                        End If
                    End If

                    'fill segment history                 
                    branchdetailsqry = getLDBranchMaster(CommonStaticFields.LogInID, 7, ctxtbranchcode.Text, "", CurrentDb, "", CommonStaticFields.DBType)
                    ' Segment history uses mode 7 keyed on the code now in ctxtbranchcode. That is
                    ' the branch code just loaded from row 0, not necessarily the brcode argument
                    ' as typed.
                    dtfirm = DBCommonFunction.GetDataTable(branchdetailsqry, CommonStaticFields.ConnectionString, CommonStaticFields.ServerType, CommonStaticFields.MessQType(0), msg, CommonStaticFields.DBType)

                    If dtfirm IsNot Nothing Then
                        If dtfirm.Rows.Count > 0 Then
                            grconldsegmentinformation.DataSource = dtfirm.DefaultView
                            ' The ACTIVE column edits through a combo box that offers exactly the
                            ' two flag strings compared above.
                            Dim cmbthroughcolumn As New RepositoryItemComboBox
                            cmbthroughcolumn.Items.Add("CHECKDBENVI")
                            cmbthroughcolumn.Items.Add("UNCHECKDBENVI")
                            grVwldsegmentinformation.Columns("ACTIVE").ColumnEdit = cmbthroughcolumn
                            CommonStaticFields.ShowNavigationHint(grVwldsegmentinformation)

                        ElseIf dtfirm.Rows.Count <= 0 Then
                            branchdetailsqry = ""

                            ' This fallback path passes 0 instead of CommonStaticFields.DBType
                            ' when building both query texts.
                            branchdetailsqry = getLDBranchMaster(CommonStaticFields.LogInID, 7, ctxtbranchcode.Text, "", CurrentDb, "", 0)
                            ' The mode 7 and mode 8 texts are joined with the literal marker
                            ' COM2022 between them and sent as one command text.
                            branchdetailsqry = branchdetailsqry + "COM2022"
                            branchdetailsqry = branchdetailsqry + getLDBranchMaster(CommonStaticFields.LogInID, 8, "", "", CurrentDb, "", 0)

                            ' Only when DBType is S does the text get a BNH_ID filter and pass
                            ' through CommonCryptoEngine.EncryptSql with the key BRANCHMASTER. For
                            ' other types the joined text is sent unchanged.
                            If CommonStaticFields.DBType = "S" Then

                                ' Rnd returns a value in [0, 1). It is stored in the shared BNHID
                                ' field and concatenated into the BNH_ID filter.
                                CommonStaticFields.BNHID = Rnd()

                                branchdetailsqry = branchdetailsqry + " and BNH_ID='" + CommonStaticFields.BNHID + "'"
                                Logger.WriteLog(LogCategory.Debug,
                                    "frmLDBranchMaster : BranchMaster Edititng :: (getting from report) :: before" +
                                    branchdetailsqry)
                                ' The text is logged at Debug level both before and after
                                ' encryption.
                                branchdetailsqry = CommonCryptoEngine.EncryptSql(branchdetailsqry, "BRANCHMASTER")
                                Logger.WriteLog(LogCategory.Debug,
                                                "frmLDBranchMaster ::
                                BranchMaster Edititng: (setting for report) after" + branchdetailsqry)
                            End If
                            dtfirm = DBCommonFunction.GetDataTable(branchdetailsqry, CommonStaticFields.ConnectionString, CommonStaticFields.ServerType,
                                                                   CommonStaticFields.MessQType(0), msg, CommonStaticFields.DBType)
                            ' If this fallback query returns Nothing, reading DefaultView throws,
                            ' and the Catch below reports the error.
                            grconldsegmentinformation.DataSource = dtfirm.DefaultView
                            Dim cmbthroughcolumn As New RepositoryItemComboBox
                            Dim value As Integer = 0
                            ' Items.Add returns the new item's index, 0 and then 1. The value is
                            ' kept only in the local variable.
                            value = cmbthroughcolumn.Items.Add("CHECKDBENVI")
                            value = cmbthroughcolumn.Items.Add("UNCHECKDBENVI")
                            grVwldsegmentinformation.Columns("ACTIVE").ColumnEdit = cmbthroughcolumn
                            CommonStaticFields.ShowNavigationHint(grVwldsegmentinformation)
                        End If
                    End If
                End If
            End If
            ' Clears the local reference. dtfirm stays bound as the grids' data source.
            DTBranchDet = Nothing
        Catch ex As Exception
            ' Failures at any step leave controls filled up to that point and show the error to
            ' the user.
            CommonStaticFields.showMessage(ex, Me)
        End Try
    End Sub
End Class
