' These members of the client master form do three jobs, using the shared form instance
' gofrmClientMaster and its CDSL details control. CheckRole enables or disables CDSL detail fields
' for the Masters module, depending on whether a tab name is passed. checkstockmarginmoney reads
' the minimum and maximum margin for a firm and scheme from Oracle, checks an amount against them
' and shows the limits when the check fails. vfl_username finds the user name of the executive
' assigned to a party code. Option Compare Text makes string comparisons such as the product-name
' tests case-insensitive.
Option Compare Text

Imports CDSL.CdslCsv
Imports CustomValidator
Imports CCMService.Client
Imports CCMService.Common
Imports System.Xml.XPath
Imports CCMService.Authentication
Imports DevExpress.Data.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Printing.Core.Native.FindDialog

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Sets which CDSL detail controls can be edited; with no Tab the form stays mostly locked, and
    ''' with any Tab a chosen set of fields and grids is opened for editing.
    ''' </summary>
    Private Sub CheckRole(ByRef pcpage As String, Optional ByVal Tab As String = "")
        Try

            Select Case pcpage
                Case EnumModules.Masters
                    '' clientform and cdsl form should be binded on same tabpage so we check tabbings 
                    If Tab = "" Then

                        ' Because of Option Compare Text, "gift" or "Gift" also counts as GIFT;
                        ' product, status and category stay editable only for the five listed
                        ' product names.
                        If (gofrmClientMaster.loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> "GIFT" AndAlso loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> "STAR") And (gofrmClientMaster.loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> "BRONZE" AndAlso (loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> "SILVER" AndAlso loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> "PLATINUM")) Then


                            gofrmClientMaster.loUsrCDSLDetails.ntxtcdslproduct.Enabled = False
                            gofrmClientMaster.loUsrCDSLDetails.lecdslcuststatus.Enabled = False
                            gofrmClientMaster.loUsrCDSLDetails.lecdslcustcategory.Enabled = False


                        End If
                        ' Runs for every product: the NRI Indian address, city, state, pin, phone
                        ' and fax fields are always disabled when no Tab is given.
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianaddr1.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianaddr2.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianaddr3.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindiancity.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.lecdslnriindianstate.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.lecdslnriindianstate.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianpin.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianphone.Enabled = False
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianfax.Enabled = False
                    Else

                        ' SetRolePermission is called before the Enabled = True lines, so the
                        ' enables below win for these controls whatever that call set for them.
                        SetRolePermission(loUsrCDSLDetails, False)
                        gofrmClientMaster.loUsrCDSLDetails.lecdslstatementfrequency.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.lecdslbillingfrequency.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ddpcdslnomineesetupdt.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ddpcdsl2ndnomsetupdt.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ddpcdsl3rdnomsetupdt.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslccemailaddr.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslbccemailaddr.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslintroducername.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ntxtcdslrateofinterest.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ntxtcdslnoofgraceperioddays.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslgeneralremark.Enabled = True

                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslfreezereason.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslclientlevelpsw.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ntxtcdsladvamt.Enabled = True

                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianaddr1.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianaddr2.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianaddr3.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindiancity.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.lecdslnriindianstate.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.lecdslnriindianstate.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianpin.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianphone.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslnriindianfax.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslremissischmcode.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslremmisschm.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.chkcdslsmartcardflag.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ctxtcdslsmartcardnumber.Enabled = True
                        gofrmClientMaster.loUsrCDSLDetails.ntxtcdslsmartcardpin.Enabled = True

                        ' Grids are opened through OptionsBehavior.Editable rather than Enabled,
                        ' so they stay scrollable and only their cells become editable.
                        gofrmClientMaster.loUsrCDSLDetails.grvwcdslfeesdetails.OptionsBehavior.Editable = True
                        gofrmClientMaster.loUsrCDSLDetails.grvwcdslfreeze.OptionsBehavior.Editable = True
                        gofrmClientMaster.loUsrCDSLDetails.grvwUCCDetails.OptionsBehavior.Editable = True
                        gofrmClientMaster.loUsrCDSLDetails.grVwcdslsmsinfo.OptionsBehavior.Editable = True
                        gofrmClientMaster.loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True


                        ' The master POA grid becomes editable only when a POA id has been
                        ' entered; otherwise it keeps the state SetRolePermission left it in.
                        If Not gofrmClientMaster.loUsrCDSLDetails.ctxtcdslpoaid.Text = "" Then
                            gofrmClientMaster.loUsrCDSLDetails.grvwcdslmasterpoa.OptionsBehavior.Editable = True

                        End If


                    End If
            End Select

        Catch ex As Exception
            ' Errors go to ExceptionHandle, so a partly applied set of Enabled changes can remain
            ' on the form.
            Call ExceptionHandle(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the amount is within the stored limits, when no row matches, or when both
    ''' limits are zero; a limit of zero means that side is not checked.
    ''' </summary>
    Public Function checkstockmarginmoney(ByVal lcschemecode As String, ByVal lcfirm As String, ByVal lnmarginamt As Double) As Boolean

        Dim lcquery As String = String.Empty
        Dim lcerror As String = String.Empty
        Dim lcchkstr As String = String.Empty
        Dim lcrowid As String = String.Empty
        Dim lncnt As Integer = 0
        Dim lnindex As Integer = 0
        Dim lcRow As DataTable = New DataTable()
        Dim lcxborder As String = String.Empty
        Dim lcxbackcolor As String = String.Empty
        ' The function-name variable starts True and is returned from the Catch path too, so an
        ' exception before the checks yields True.
        checkstockmarginmoney = True

        Try

            lcquery = String.Empty
            ' Quotes in the firm and scheme are doubled so they stay inside the SQL string
            ' literals.
            lcquery = lcquery & "select dpm_margin_min, dpm_margin_max from dpm_dpdealmargin_dtls where dpm_firmname = '" & Replace(lcfirm, "'", "''") & "'"
            lcquery = lcquery & " and dpm_schemecode = '" & Replace(lcschemecode, "'", "''") & "'"

            ' In debug mode a random row id is appended after gccomment, the query is logged, and
            ' then it is passed through CommonCryptoEngine.EncryptSql before it is sent.
            If gnDebug = 1 Then
                gcrowid = CStr(Rnd())
                lcquery = lcquery & gccomment & gcrowid
                Logger.WriteLog(LogCategory.Debug, "FrmClientMaster_New.vb : " & lcquery)
                lcquery = CommonCryptoEngine.EncryptSql(lcquery, "YOUR_SQL_ENCRYPTION_KEY")
            End If

            lcRow = DataAccessLayer.GetOracleData(lcquery, gCserver, gCuser, gCPwd(0), lcerror, gnDebug)

            If Not lcRow Is Nothing Then
                If lcRow.Rows.Count > 0 Then
                    If (lcRow.Rows(0).Item("dpm_margin_min") > 0 Or lcRow.Rows(0).Item("dpm_margin_max") > 0) Then
                        ' lnminamount and lnmaxamount are fields outside this method, so the last
                        ' limits read stay available to other form code after the call.
                        lnminamount = lcRow.Rows(0).Item("dpm_margin_min")
                        lnmaxamount = lcRow.Rows(0).Item("dpm_margin_max")

                        If lnminamount <> 0 Then
                            ' When the amount equals a nonzero maximum, the minimum check is skipped.
                            ' For example, with min 5000 and max 20000, an amount of 3000 fails
                            ' and 20000 passes on to the maximum check.
                            If lnmaxamount = 0 OrElse lnmarginamt <> lnmaxamount Then
                                If lnmarginamt >= lnminamount Then
                                    checkstockmarginmoney = True
                                Else
                                    checkstockmarginmoney = False
                                End If
                            End If
                        End If

                        ' The maximum is tested only if the minimum test passed. For example, with
                        ' min 5000 and max 20000, an amount of 25000 passes the minimum but fails
                        ' here.
                        If lnmaxamount <> 0 Then
                            If checkstockmarginmoney = True Then
                                If lnmarginamt <= lnmaxamount Then
                                    checkstockmarginmoney = True
                                Else
                                    checkstockmarginmoney = False
                                End If
                            End If
                        End If
                        ' The message shows only the limits that are set: only the max when min is
                        ' zero, only the min when max is zero, and both otherwise.
                        If checkstockmarginmoney = False Then
                            If lnminamount = 0 Then
                                Dim ldiag As DialogResult = XtraMessageBox.Show("Max Amount is " & lnmaxamount, "Stock Margin Money")
                            ElseIf lnmaxamount = 0 Then
                                Dim ldiag As DialogResult = XtraMessageBox.Show("Min Amount is " & lnminamount, "Stock Margin Money")
                            Else
                                Dim ldiag As DialogResult = XtraMessageBox.Show("Min is " & lnminamount & "And Max Amount is " & lnmaxamount, "Stock Margin Money")
                            End If


                        End If
                    End If
                End If
                ' The table is disposed only when it was returned; a Nothing result skips all
                ' checks and leaves the result True.
                lcRow.Dispose()
            End If

            Return checkstockmarginmoney

        Catch ex As Exception
            Call ExceptionHandle(ex, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' Has no declared return type, so it returns Object: the user name, an empty string when the
    ''' name is DBNull, or Nothing when no table comes back or an exception occurs.
    ''' </summary>
    Private Function vfl_username(ByVal cpuser As String)
        Dim lcquery As String = String.Empty
        Dim lcerror As String = String.Empty
        Dim lcRow As DataTable = New DataTable()

        Try

            lcquery = String.Empty
            ' Joins the party master in schema gCSchema to the admin master on the party's
            ' executive code, so it yields the executive's name, not the party's.
            lcquery = lcquery & "select adm_user_name from " & gCSchema & ".dpo_dpparty_mstr, adm_admin_mstr where dpo_party_code ='" & Replace(cpuser, "'", "''") & "' and dpo_executive_cd=adm_user_id"

            If gnDebug = 1 Then
                gcrowid = CStr(Rnd())
                lcquery = lcquery & gccomment & gcrowid
                Logger.WriteLog(LogCategory.Debug, "FrmClientMaster_New.vb : " & lcquery)
                lcquery = CommonCryptoEngine.EncryptSql(lcquery, "YOUR_SQL_ENCRYPTION_KEY")
            End If

            lcRow = DataAccessLayer.GetOracleData(lcquery, gCserver, gCuser, gCPwd(0), lcerror, gnDebug)

            If Not lcRow Is Nothing Then
                ' Only the first row is read; if the query returns no rows, Rows(0) throws and the
                ' exception goes to ExceptionHandle.
                If Not IsDBNull(lcRow.Rows(0).Item("adm_user_name")) Then
                    Return lcRow.Rows(0).Item("adm_user_name")
                Else
                    Return ""
                End If
            End If

        Catch ex As Exception
            Call ExceptionHandle(ex, Nothing)
        End Try
    End Function


End Class
