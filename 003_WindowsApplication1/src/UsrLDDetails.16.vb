' Runs when the LD branch code field is about to lose focus during an add or edit, after a firm
' has been chosen, and spreads that branch code across the client master screens. After a passing
' entry check, a read-only screen state fetches two values through GetRecord, for the NCR code and
' the KRA IPV branch, and copies the branch into spec-detail grids. Add mode copies it to the CDSL
' and/or NSDL branch fields by account type. Region and zonal values then load from
' tbl_master_ld_mst, the branch goes into multi-firm rows, and access control is applied by
' gstrCheck. State is shared through the parent form loFrmClientMaster and globals such as
' gIntAppYear and gstrscreenstatus.
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Both GetRecord calls go through this instance; if it is Nothing when they run, the error is
    ''' logged by the Catch and later steps are skipped.
    ''' </summary>
    Dim loclsValidateSeries As clsValidate

    Private Sub ctxtldbranchcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldbranchcode.Validating
        Dim lcstr As String = String.Empty
        Dim lcnewncrcode As String = String.Empty
        Dim lcfamilycode As String = String.Empty

        Try

            ' An empty mode means no add or edit is in progress, so nothing is checked or copied
            ' and focus moves on uncancelled.
            If (loFrmClientMaster.gstrMode = "") Then
                Exit Sub
            End If

            ' Every lookup filters by firm, so a blank firm ends the handler; a Nothing EditValue
            ' makes ToString throw, which the Catch logs.
            If leldfirmname.EditValue.ToString.Trim = "" Then
                Exit Sub
            End If


            ' A failed check cancels the focus change and leaves the handler, so no lookup
            ' below runs for the rejected entry.
            If Not loFrmClientMaster.ValidateEntry("LD Branch Code", "", "", "", "") Then
                e.Cancel = True
                Exit Sub
            End If

            ' This check and the "True" check below test the same status slot independently, so
            ' either block, both or neither may run.
            If gstrscreenstatus(16) = gcReadOnly Then
                lcstr = String.Empty

                'New Work Starts For statechablity
                lcstr = lcstr & "SELECT '" & Replace(leldfirmname.EditValue.ToString.Trim, "'", "''") & "' FirmCode,'" & Replace(ctxtldbranchcode.Text, "'", "''") & "'"
                ' For app year 1 a "~" and random suffix are appended and the plain text is logged
                ' before being encrypted; for any other year the plain text goes to GetRecord.
                If gIntAppYear = 1 Then
                    gstrRandomNo = CStr(Rnd())
                    lcstr = lcstr & "~" & gstrRandomNo
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " & lcstr)
                    lcstr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstr, "<sql-encryption-key>")
                End If

                'new change starts for statechangeability
                lcnewncrcode = loclsValidateSeries.GetRecord(lcstr, gIntAppYear)
                'new change ends for statechangeability
                ctxtncrcode.Text = lcnewncrcode

                ' The same query is rebuilt and sent again; this result fills the KRA IPV branch
                ' field instead of the NCR code.
                lcstr = String.Empty
                lcnewncrcode = ""
                'New Work Starts For statechablity
                lcstr = lcstr & "SELECT '" & Replace(leldfirmname.EditValue.ToString.Trim, "'", "''") & "' FirmCode,'" & Replace(ctxtldbranchcode.Text, "'", "''") & "'"
                If gIntAppYear = 1 Then
                    gstrRandomNo = CStr(Rnd())
                    lcstr = lcstr & "~" & gstrRandomNo
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " & lcstr)
                    lcstr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstr, "<sql-encryption-key>")
                End If

                'new change starts for statechangeability
                lcnewncrcode = loclsValidateSeries.GetRecord(lcstr, gIntAppYear)
                'new change ends for statechangeability
                loFrmClientMaster.loUsrKRADetails.ctxtIPVBranch.Text = lcnewncrcode

                ' When default spec rows were loaded, only the last row (RowCount - 1) of each
                ' grid gets the branch in af_branch.
                If loFrmClientMaster.flgloaddefaultspecdet Then
                    loFrmClientMaster.loUsrSpecDetails.grvwcdd.SetRowCellValue(loFrmClientMaster.loUsrSpecDetails.grvwcdd.RowCount - 1, "af_branch", ctxtldbranchcode.Text)
                End If

                If loFrmClientMaster.flgOtherLoadDefSpec Then
                    loFrmClientMaster.loUsrSpecDetails.grvwcddother.SetRowCellValue(loFrmClientMaster.loUsrSpecDetails.grvwcddother.RowCount - 1, "af_branch", ctxtldbranchcode.Text)
                End If

                ' With an empty client type, row 0 of the UTISA grid gets the branch code in its
                ' ainc_percent column.
                If gstrClientType = "" Then
                    loFrmClientMaster.loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(0, "ainc_percent", ctxtldbranchcode.Text.ToString.Trim)
                End If

            End If

            ' Only in add mode: account types 2 or 3 fill the CDSL branch, 4 or 5 the NSDL branch,
            ' 6 or 7 both, and any other type copies nothing.
            If gstrscreenstatus(16) = "True" Then
                If loFrmClientMaster.gstrMode = gcAdd Then
                    If (loFrmClientMaster.leAcType.EditValue = 2 Or loFrmClientMaster.leAcType.EditValue = 3) Then
                        loFrmClientMaster.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.text.ToString.Trim
                    ElseIf (loFrmClientMaster.leAcType.EditValue = 4 Or loFrmClientMaster.leAcType.EditValue = 5) Then
                        loFrmClientMaster.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.text.ToString.Trim
                    ElseIf (loFrmClientMaster.leAcType.EditValue = 6 Or loFrmClientMaster.leAcType.EditValue = 7) Then
                        loFrmClientMaster.loUsrCDSLDetails.ctxtcdslbranchcode.Text = sender.text.ToString.Trim
                        loFrmClientMaster.loUsrNSDLDetails.ctxtnsdlbranch.Text = sender.text.ToString.Trim

                    End If
                End If
            End If


            ' The region and zonal lookup runs for every screen status once the entry check has
            ' passed.
            lcstr = "select ln_ld_name regionname,"
            lcstr &= "ln_ld_code regioncode,"
            lcstr &= "ln_zl_name zonalname,"
            lcstr &= "ln_zl_code zonalcode"
            lcstr &= " from tbl_master_ld_mst"
            lcstr = lcstr & " where ln_br_code = '" & Replace(ctxtldbranchcode.Text, "'", "''") & "'"
            lcstr &= " and ln_fr_code = '" & Replace(CStr(leldfirmname.EditValue), "'", "''") & "'"
            lcstr &= " and ln_fr_code = '" & Replace(CStr(leldfirmname.EditValue), "'", "''") & "'"
            lcstr &= " and ln_fr_code = '" & Replace(CStr(leldfirmname.EditValue), "'", "''") & "'"

            If gIntAppYear = 1 Then
                gstrRandomNo = CStr(Rnd())
                lcstr = lcstr & "~" & gstrRandomNo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " & lcstr)
                lcstr = CCMService.Common.CommonCryptoEngine.EncryptSql(lcstr, "<sql-encryption-key>")
            End If

            Dim ldtData As DataTable

            ' The family code passed here is the empty string set at the top of the handler.
            ldtData = clsService.ServiceGetDataTable(lcstr, gcDBConString, gcUserName, gcPassword(0), lcfamilycode, gIntAppYear)


            ' A Nothing table leaves the region and zonal fields and their enabled state
            ' unchanged.
            If ldtData IsNot Nothing Then


                ' If no master row matches, values locked from an earlier branch's master row are
                ' cleared (ones the user typed stay) and the fields are unlocked.
                If ldtData.Rows.Count > 0 Then
                    ' Only the first matching row is used.
                    ctxtldregioncode.Text = ldtData.Rows(0)("regioncode").ToString.Trim
                    ctxtldregionname.Text = ldtData.Rows(0)("regionname").ToString.Trim
                    ctxtldzonalcode.Text = ldtData.Rows(0)("zonalcode").ToString.Trim
                    ctxtldzonalname.Text = ldtData.Rows(0)("zonalname").ToString.Trim

                    ' Disabled fields mark values taken from the master; the Else branch depends
                    ' on this to tell them apart from typed values.
                    ctxtldregioncode.Enabled = False
                    ctxtldzonalcode.Enabled = False
                Else
                    If Not ctxtldregioncode.Enabled Then
                        ctxtldregioncode.Text = ""
                        ctxtldregionname.Text = ""
                    End If
                    If Not ctxtldzonalcode.Enabled Then
                        ctxtldzonalcode.Text = ""
                        ctxtldzonalname.Text = ""
                    End If
                    ctxtldregioncode.Enabled = True
                    ctxtldzonalcode.Enabled = True
                End If
            End If
            ldtData = Nothing

            ' Runs only when both flags are "Y" and the multi-firm grid has a data source; rows
            ' with a blank af_acno are skipped, and every other row gets the branch code in
            ' ainc_percent.
            If gstrModuleStatus = "Y" And gstrLD_MTCN_Flag = "Y" Then
                If Not loFrmClientMaster.loUsrMultiFirm.grconmfotherdet.DataSource Is Nothing Then
                    If (loFrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount > 0) Then
                        For i As Integer = 0 To loFrmClientMaster.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                            If loFrmClientMaster.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(i, "af_acno").ToString.Trim <> "" Then
                                loFrmClientMaster.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(i, "ainc_percent", ctxtldbranchcode.Text.ToString.Trim)
                            End If
                        Next
                    End If
                End If
            End If

            ' "L" applies access control by firm and branch, and "F" (compared trimmed) by firm,
            ' branch and family through two calls; any other value applies none.
            If gstrCheck = "L" Then
                setaccesscontrolptc(leldfirmname.EditValue, sender.text.Trim)
            ElseIf gstrCheck.Trim = "F" Then
                setaccesscontrolptcfamily(leldfirmname.EditValue, ctxtldbranchcode.Text.Trim, ctxtldfamilycode.Text.Trim)
                setaccesscontrolfamily(leldfirmname.EditValue, ctxtldbranchcode.Text.Trim, ctxtldfamilycode.Text.Trim)
            End If
        Catch ex As Exception
            ' Errors are only logged and e.Cancel is left unset, so focus still moves on, possibly
            ' with some fields already updated.
            log(ex, Nothing)
        End Try
    End Sub
End Class
