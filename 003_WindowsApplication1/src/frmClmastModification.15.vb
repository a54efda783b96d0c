' Fills the "other details" panels of the client master modification form with the client's
' current stored values, reading everything from one database row. The query's source depends on
' whether the current firm product is the cash product and the client category equals
' ClientProduct. When gLinuxFlag is AppYes, the statement gets a random trailing comment and is
' encrypted before it is fetched. The result is kept in moOtherdetailsdatatable and reused on
' later calls. Each section is then copied from row 0 into lousrOtherDetails or
' lousrOtherDetails2, only for requests whose checkbox is ticked, and some sections also set entry
' flags and tick chkCheckEntry. Option Compare Text makes every = string comparison here
' case-insensitive, including the flag checks against AppYes, RegularEntry and FinServCode.
Option Compare Text

Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports DevExpress.Tutorials
Imports System.ComponentModel.Design
Imports DevExpress.XtraSpellChecker.Parser
Imports DevExpress.XtraBars
Imports ClientRelationship
Imports DevExpress.XtraScheduler.Internal
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ButtonPanel
Imports TORVEDOR.FetchClientCodes
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports System.ServiceModel
Imports Microsoft.Win32
Imports DevExpress.XtraGrid.Views.Grid

Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports System.Linq


Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes no arguments and reads only form and module state: CurrFirmProduct, mCucat, the
    ''' current client and firm numbers, the request checkboxes and the enabled state of each group.
    ''' All of these must be set before the call, because sections whose checkbox is unticked are
    ''' skipped without touching their controls.
    ''' </summary>
    Public Sub showOtherdetails()

        Dim msStrsql As String = ""
        ' Passed to every fetch call below but never read afterwards in this method, so any
        ' description the helper leaves in it is not shown from here.
        Dim strExceptionDesc As String = ""
        Try


            ' CurrFirmProduct is converted to text and trimmed before the comparison. The first
            ' branch reads from ClientAuthorization and Clientmaster under aliases aa and cm. The
            ' else branch reads the same column names from clientfinserv_view, so the row-reading
            ' code below works for either source.
            If CurrFirmProduct.ToString.Trim = FirmProductCash And mCucat = ClientProduct Then
                '---New authorisation form
                msStrsql = ""
                ' The column aliases match the names that the row reader indexes below, for
                ' example running_account_authorization and client_status.
                msStrsql = msStrsql & " select aa.client_account_number,cm.Client_name,aa.category,nvl(aa.running_account_authorization,'') running_account_authorization, nvl(aa.running_account_category,'') running_account_category"
                msStrsql = msStrsql & " ,nvl(aa.running_account_authorization_date,'') running_account_authorization_date,nvl(aa.running_account_category_date,'') running_account_category_date"
                msStrsql = msStrsql & " ,nvl(aa.demat_account_authorization,'') demat_account_authorization, nvl(aa.demat_account_category,'') demat_account_category"
                msStrsql = msStrsql & " ,nvl(aa.demat_account_authorization_date,'') demat_account_authorization_date,nvl(aa.demat_account_category_date,'') demat_account_category_date"
                msStrsql = msStrsql & " ,nvl(aa.client_status,'') client_status,nvl(aa.client_status_remark,'') client_status_remark"
                msStrsql = msStrsql & " ,cm.online_diet,cm.annual_income,cm.networth,cm.networth_date,cm.promotional,cm.margin_trading,cm.margin_money_retain"
                msStrsql = msStrsql & " ,nvl(cm.scheme_code,'') scheme_code"
                msStrsql = msStrsql & " ,nvl(cm.sebi10000retain,'') sebi10000retain,NVL(cm.mobiletrading,'') mobiletrading"
                msStrsql = msStrsql & " ,aa.poatype,aa.poa_paymentdeter,aa.poa_settlementdeter,aa.poa_cspaydelivdeter,aa.poa_msl_client"
                msStrsql = msStrsql & " ,aa.poa_mslsamemarket,aa.poa_mslothermarket,aa.poa_msl_cspayout,aa.poa_msl_csdelivout,aa.poa_cs_clear,aa.poa_cs_deliveryout"
                msStrsql = msStrsql & " where client_account_number=" & CurrentCommonClientNumber
                msStrsql = msStrsql & " from ClientAuthorization aa, Clientmaster CM where aa.client_account_number=" & CurrentFirmNumber & " and cm.client_account_number=" & CurrentFirmNumber & ""
                msStrsql = msStrsql & " and aa.Client_account_number=cm." & CurrentFirmNumber & " and cm.client_account_number=" & CurrentFirmNumber & ""
                ' Rnd returns a Single between 0 and 1, and it is appended after "-- " as an SQL
                ' line comment, so the result set does not change. The plain text is logged before
                ' encryption and the encrypted text after it. The same gLinuxFlag is then handed
                ' to the fetch helper.
                If gLinuxFlag = AppYes Then
                    InsertSQLNumber = Rnd()
                    msStrsql = msStrsql & "-- " & InsertSQLNumber
                    Logger.WriteLog(LogCategory.Debug, "Select SQL Number:" & msStrsql)
                    msStrsql = CommonCryptoEngine.EncryptSql(msStrsql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "Select Encrypted SQL:" & msStrsql)
                End If
                ' The fetch runs only while the table is Nothing. After the first load, later
                ' calls reuse the stored rows and the statement built above is never sent. Set
                ' moOtherdetailsdatatable to Nothing first to force a fresh read.
                If moOtherdetailsdatatable Is Nothing Then
                    moOtherdetailsdatatable = FetchClmasttableontoTableControlpic(msStrsql, gDbOraZensaTroLogin, gDbOraCliMasterView, gOraServerLogin(0), strExceptionDesc, gLinuxFlag)
                End If

            Else
                '---New authorisation form
                msStrsql = ""
                msStrsql = msStrsql & " select client_account_number,Client_name,category,nvl(running_account_authorization,'') running_account_authorization, nvl(running_account_category,'') running_account_category"
                msStrsql = msStrsql & " ,nvl(running_account_authorization_date,'') running_account_authorization_date,nvl(running_account_category_date,'') running_account_category_date"
                msStrsql = msStrsql & " ,nvl(demat_account_authorization,'') demat_account_authorization, nvl(demat_account_category,'') demat_account_category"
                msStrsql = msStrsql & " ,nvl(demat_account_authorization_date,'') demat_account_authorization_date,nvl(demat_account_category_date,'') demat_account_category_date"
                msStrsql = msStrsql & " ,nvl(client_status,'') client_status,nvl(client_status_remark,'') client_status_remark"
                msStrsql = msStrsql & " ,online_diet,annual_income,networth,networth_date,promotional,margin_trading,margin_money_retain,nvl(scheme_code,'') scheme_code,nvl(sebi10000retain,'') sebi10000retain,nvl(mobiletrading,'') mobiletrading"
                msStrsql = msStrsql & " ,poatype,poa_paymentdeter,poa_settlementdeter,poa_cspaydelivdeter,poa_msl_client"
                msStrsql = msStrsql & " ,poa_mslsamemarket,poa_mslothermarket,poa_msl_cspayout,poa_msl_csdelivout,poa_cs_clear,poa_cs_deliveryout "
                msStrsql = msStrsql & " from clientfinserv_view where client_account_number=" & CurrentCommonClientNumber
                msStrsql = msStrsql & "" & CurrentTransNumber
                If gLinuxFlag = AppYes Then
                    InsertSQLNumber = Rnd()
                    msStrsql = msStrsql & "-- " & InsertSQLNumber
                    Logger.WriteLog(LogCategory.Debug, "Select SQL Number:" & msStrsql)
                    msStrsql = CommonCryptoEngine.EncryptSql(msStrsql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Debug, "Select Encrypted SQL:" & msStrsql)
                End If
                ' Same reuse rule as in the other branch, so whichever source filled the table
                ' first keeps supplying the rows.
                If moOtherdetailsdatatable Is Nothing Then
                    moOtherdetailsdatatable = FetchClmasttableontoTableControlpic(msStrsql, gDbOraZensaTroLogin, gDbOraCliMasterView, gOraServerLogin(0), strExceptionDesc, gLinuxFlag)
                End If
            End If
            ' Only row 0 is used. With zero rows nothing is filled. If the helper returned
            ' Nothing, reading .Rows raises an exception that ends up in HandleException.
            With moOtherdetailsdatatable
                If .Rows.Count > 0 Then
                    '---New authorisation form
                    If chkauthorequest.Checked = True And lousrOtherDetails.grprunningauthodetails.Enabled = False Then
                        lousrOtherDetails.leldauthotype.EditValue = .Rows(0)("running_account_authorization").ToString.Trim
                        lousrOtherDetails.leldauthotype.Text = .Rows(0)("running_account_authorization").ToString.Trim
                        ' The date column's text is handed straight to EditValue without parsing,
                        ' unlike the networth date further down.
                        lousrOtherDetails.ddpAuthoDate.EditValue = .Rows(0)("running_account_authorization_date").ToString.Trim
                        lousrOtherDetails.leldclientpaycategory.EditValue = .Rows(0)("category").ToString.Trim
                        lousrOtherDetails.leldclientpaycategory.Text = .Rows(0)("category").ToString.Trim
                    End If
                    '----client status change
                    If chkclstatus.Checked = True And lousrOtherDetails.grpclientstatus.Enabled = False Then
                        lousrOtherDetails.leldclientstatus.EditValue = .Rows(0)("client_status").ToString.Trim
                        lousrOtherDetails.leldclientstatus.Text = .Rows(0)("client_status").ToString.Trim
                        lousrOtherDetails.ctxtRemark.Text = .Rows(0)("client_status_remark").ToString.Trim

                        '---client status remark in structured way
                        msStrsql = ""
                        msStrsql = msStrsql & " select remarks from pelsatra_client_statsremark "
                        msStrsql = msStrsql & " where client_account_number=" & CurrentCommonClientNumber
                        msStrsql = msStrsql & " and aa.Client_account_number=cm." & CurrentFirmNumber & " and cm.client_account_number=" & CurrentFirmNumber & ""
                        If gLinuxFlag = AppYes Then
                            InsertSQLNumber = Rnd()
                            msStrsql = msStrsql & "-- " & InsertSQLNumber
                            Logger.WriteLog(LogCategory.Debug, "Select SQL Number:" & msStrsql)
                            msStrsql = CommonCryptoEngine.EncryptSql(msStrsql, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                            Logger.WriteLog(LogCategory.Debug, "Select Encrypted SQL:" & msStrsql)
                        End If
                        Dim mdtabclremk As DataTable
                        ' This table is not stored in a field, so it is fetched again on every
                        ' call while this section applies.
                        mdtabclremk = FetchClmasttableontoTableControlpic(msStrsql, gDbOraZensaTroLogin, gDbOraCliMasterView, gOraServerLogin(0), strExceptionDesc, gLinuxFlag)
                        ' When nothing comes back, the structured remark box keeps whatever text
                        ' it already had.
                        If mdtabclremk IsNot Nothing AndAlso mdtabclremk.Rows.Count > 0 Then
                            lousrOtherDetails.ctxtclientstatusremark.Text = mdtabclremk.Rows(0)("client_status_remark").ToString.Trim
                        End If
                    End If
                    If chkOnlineDiet.Checked = True And lousrOtherDetails.grpOnlineDiet.Enabled = False Then
                        ' All four channel checkboxes follow the same online_diet value, so they
                        ' are either all ticked or all cleared. For example, a stored value
                        ' matching AppYes in any letter case ticks all four.
                        If .Rows(0)("online_diet").ToString = AppYes Then
                            lousrOtherDetails.chkBrowseBased.Checked = True
                        Else
                            lousrOtherDetails.chkBrowseBased.Checked = False
                        End If
                        If .Rows(0)("online_diet").ToString = AppYes Then
                            lousrOtherDetails.chkExeBased.Checked = True
                        Else
                            lousrOtherDetails.chkExeBased.Checked = False
                        End If
                        If .Rows(0)("online_diet").ToString = AppYes Then
                            lousrOtherDetails.chkMobile.Checked = True
                        Else
                            lousrOtherDetails.chkMobile.Checked = False
                        End If
                        If .Rows(0)("online_diet").ToString = AppYes Then
                            lousrOtherDetails.chkTablet.Checked = True
                        Else
                            lousrOtherDetails.chkTablet.Checked = False
                        End If
                    End If
                    If chkAnnualIncome.Checked = True And lousrOtherDetails.grpIncomeDetails.Enabled = False Then
                        lousrOtherDetails.leAnnuaIncome.EditValue = .Rows(0)("annual_income").ToString.Trim
                        lousrOtherDetails.leAnnuaIncome.Text = .Rows(0)("annual_income").ToString.Trim
                        ' An empty networth date clears the editor. Otherwise CDate parses the
                        ' text with the current culture and FormatDateTime shows it as a short
                        ' date. Text that CDate cannot parse throws, so every section after this
                        ' one is left unfilled.
                        If .Rows(0)("networth_date").ToString.Trim <> "" Then
                            lousrOtherDetails.ddpNetworthDate.Text = FormatDateTime(CDate(.Rows(0)("networth_date").ToString.Trim), DateFormat.ShortDate)
                        Else
                            lousrOtherDetails.ddpNetworthDate.Text = ""
                        End If
                        lousrOtherDetails.ctxtNetworthAmount.Text = .Rows(0)("networth").ToString.Trim
                    End If
                    If chkpromotional.Checked = True And lousrOtherDetails.grpPromotionSms.Enabled = False Then
                        ' This flag, like margin, SEBI retain, mobile trading and ODIN diet below,
                        ' is compared with RegularEntry rather than AppYes.
                        If .Rows(0)("promotional").ToString = RegularEntry Then
                            lousrOtherDetails.chkPromotionalsms.Checked = True
                        Else
                            lousrOtherDetails.chkPromotionalsms.Checked = False
                        End If
                    End If
                    If chkMarginTrading.Checked = True And lousrOtherDetails.grpMarginTrading.Enabled = False Then
                        ' If margin trading is already on, only MarginExist is set to True; it is
                        ' never reset to False here, so an earlier True survives. If it is off,
                        ' Marginchkentry is set to RegularEntry and chkCheckEntry is enabled and
                        ' ticked.
                        If .Rows(0)("margin_trading").ToString = RegularEntry Then
                            lousrOtherDetails.chkMargintrading.Checked = True
                            MarginExist = True
                        Else
                            Marginchkentry = RegularEntry
                            chkCheckEntry.Enabled = True
                            chkCheckEntry.Checked = True
                            lousrOtherDetails.chkMargintrading.Checked = False
                        End If
                    End If

                    If chkSebiretain.Checked = True And lousrOtherDetails.grpsebiretain.Enabled = False Then
                        If .Rows(0)("sebi10000retain").ToString = RegularEntry Then
                            lousrOtherDetails.chkSEBI10000retain.Checked = True
                        Else
                            lousrOtherDetails.chkSEBI10000retain.Checked = False
                        End If
                    End If

                    If chkMobileTrading.Checked = True And lousrOtherDetails.grpMobileTrading.Enabled = False Then
                        If .Rows(0)("mobiletrading").ToString = RegularEntry Then
                            lousrOtherDetails.chkMobiletrading.Checked = True
                        Else
                            lousrOtherDetails.chkMobiletrading.Checked = False
                        End If
                    End If

                    If chkODINdiet.Checked = True And lousrOtherDetails.grpODITDiet.Enabled = False Then
                        If .Rows(0)("ODINDiet").ToString = RegularEntry Then
                            lousrOtherDetails.chkOdinDiet.Checked = True
                        Else
                            lousrOtherDetails.chkOdinDiet.Checked = False
                        End If
                    End If


                    ' Whatever scheme code is stored, this section always sets MarginMoneychkentry
                    ' to RegularEntry and enables and ticks chkCheckEntry.
                    If chkSchemecode.Checked = True And lousrOtherDetails.grpSchemecode.Enabled = False Then
                        lousrOtherDetails.ctxtSchemeCode.Text = .Rows(0)("scheme_code").ToString.Trim
                        MarginMoneychkentry = RegularEntry
                        chkCheckEntry.Enabled = True
                        chkCheckEntry.Checked = True
                    End If
                    If chkAdharUpdate.Checked = True And lousrOtherDetails2.layctrlgrpaadhar.Enabled = False Then
                        ' The raw stored value is kept on the editor's AccessibleDescription,
                        ' while the visible Text gets the result of GetDecreptedString applied to
                        ' that same value.
                        lousrOtherDetails2.ctxtldadarnumber.Properties.AccessibleDescription = .Rows(0)("BSE_DP_USER_ID").ToString.Trim
                        lousrOtherDetails2.ctxtldadarnumber.Text = GetDecreptedString("DECRYPTION_KEY_PLACEHOLDER", .Rows(0)("BSE_DP_USER_ID").ToString.Trim)
                    End If
                    '---Trading in Internet-changes
                    If chkInternetTrading.Checked = True And lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False Then
                        lousrOtherDetails2.ctxtldinternettradingclient.Text = .Rows(0)("ADDITIONAL_BANK_EXEMPT").ToString.Trim
                        ' EditValue receives the raw stored code as text. Text is then overwritten
                        ' with a fixed label when the code is numeric 1 or 2.
                        lousrOtherDetails2.leldinternetsoftwareprovider.EditValue = .Rows(0)("BSE_ADDITIONAL_BANK_APP").ToString
                        If .Rows(0)("BSE_ADDITIONAL_BANK_APP").ToString.Trim <> "" Then
                            ' CDbl turns the stored text into a number, so "2" becomes 2.0 and
                            ' picks the second label. Any other number leaves Text as set by
                            ' EditValue, and non-numeric text throws into the Catch block.
                            If CDbl(.Rows(0)("BSE_ADDITIONAL_BANK_APP").ToString) = 1 Then
                                lousrOtherDetails2.leldinternetsoftwareprovider.Text = "B4India"
                            ElseIf CDbl(.Rows(0)("BSE_ADDITIONAL_BANK_APP").ToString) = 2 Then
                                lousrOtherDetails2.leldinternetsoftwareprovider.Text = "CCL"
                            End If
                        End If
                    End If

                    If chkCategoryChange.Checked = True And lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False Then
                        lousrOtherDetails2.lelduccclientcategory.EditValue = .Rows(0)("UCC_CLIENT_CATEGORY").ToString.Trim
                        lousrOtherDetails2.lelduccclientcategory.Text = .Rows(0)("UCC_CLIENT_CATEGORY").ToString.Trim
                        ' The NRI category is copied only when it is non-empty; otherwise the
                        ' editor keeps its previous value.
                        If .Rows(0)("ACI_NSDL_NSE_NRI_CATEGORY").ToString.Trim <> "" Then
                            lousrOtherDetails2.leStockNriCategory.EditValue = .Rows(0)("ACI_NSDL_NSE_NRI_CATEGORY").ToString.Trim
                            lousrOtherDetails2.leStockNriCategory.Text = .Rows(0)("ACI_NSDL_NSE_NRI_CATEGORY").ToString.Trim
                        End If

                        ' The category editor stays enabled only when its value equals
                        ' RegularEntry or FinServCode, compared case-insensitively. Any other
                        ' stored category disables it.
                        If lousrOtherDetails2.lelduccclientcategory.EditValue = RegularEntry Then
                            lousrOtherDetails2.lelduccclientcategory.Enabled = True
                        ElseIf lousrOtherDetails2.lelduccclientcategory.EditValue = FinServCode Then
                            lousrOtherDetails2.lelduccclientcategory.Enabled = True
                        Else
                            lousrOtherDetails2.lelduccclientcategory.Enabled = False
                        End If

                    End If

                    ' Unlike the other sections, this one checks only the request checkbox and not
                    ' the group's enabled state. It therefore refills the four location fields on
                    ' every call while the box is ticked.
                    If chkLocationChange.Checked = True Then
                        lousrOtherDetails2.txtBranchcode.Text = .Rows(0)("UCC_BRANCHCODE").ToString.Trim
                        lousrOtherDetails2.txtDealercode.Text = .Rows(0)("UCC_DEALERCODE").ToString.Trim
                        lousrOtherDetails2.txtSubgroup.Text = .Rows(0)("ACI_NSDL_SUBGRPCODE").ToString.Trim
                        lousrOtherDetails2.txtFamilycode.Text = .Rows(0)("FAMILY_CODE").ToString.Trim

                    End If

                End If


            End With
        Catch ex As Exception
            ' Any failure ends the method at that point: a failed fetch, a CDate or CDbl
            ' conversion error, or a column name missing from the row, which DataRow raises as
            ' ArgumentException. Sections are filled in order, so the ones after the failure keep
            ' their earlier contents.
            HandleException(ex, Me)
        End Try
    End Sub
End Class
