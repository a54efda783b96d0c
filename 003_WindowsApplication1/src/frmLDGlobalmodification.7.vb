' Checks whether records exist for the firm selected in leldfirmname. The query it runs depends on
' the status argument and, for the labour-cost status, on the text of cboOption. Each query string
' doubles single quotes in its inputs. When strCCMSysType equals SysType.SysyTypes, a random
' comment is appended and the query is encrypted. The query then runs through ld_GetDatatable with
' the shared transfer connection settings. Rows found give True, and an empty result shows a
' message and gives False. Option Compare Text makes the Select Case on status and the cboOption
' test case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common

Partial Public Class frmLDGlobalmodification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The result starts as False, so it stays False for an unmatched status, a Nothing DataTable,
    ''' or any exception, which is logged rather than rethrown. The optional strfirmno is used as a
    ''' LIKE prefix or as an exact firm number, depending on the branch.
    ''' </summary>
    Private Function ld_Checkowrkcloseornot(ByVal status As String, Optional ByVal strfirmno As String = "") As Boolean
        ld_Checkowrkcloseornot = False
        Dim ssql As String = ""
        Dim msg As String = ""
        Try
            Dim dt As DataTable
            Select Case status
                Case StringClass.StatusLabourCost123
                    If cboOption.Text = StringClass.strLabourCost Then
                        ssql = ""
                        ssql = ssql + " select 1 from CCM_Working_Execute as CWE "
                        ' Both firm filters must hold: firm_no must start with strfirmno and also
                        ' equal the selected firm. For example, strfirmno "AB" with selection
                        ' "ABC1" can match, while selection "XY9" never can. Convert.ToString
                        ' turns a Nothing EditValue into an empty string.
                        ssql &= " where cwe.cof_status not like '" + StringClass.StatusDeliveryCof2 + "' and cwe.firm_no like '" + Replace(strfirmno, "'", "''") + "%' and cwe.firm_no ='" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "' "
                        If CommonFunction.strCCMSysType = SysType.SysyTypes Then
                            ' Rnd() is written to the shared CommonFunction.strRandomCode and
                            ' appended as a SQL comment, so the query text differs per call. The
                            ' text is logged once before and once after encryption.
                            CommonFunction.strRandomCode = CStr(Rnd())
                            ssql = ssql + " --" + CommonFunction.strRandomCode
                            Logger.WriteLog(LogCategory.Debug, "ssql:" & ssql)
                            ssql = CommonCryptoEngine.EncryptSql(ssql, CommonCryptoEngine.GeneralKey)
                            Logger.WriteLog(LogCategory.Debug, "ssql:" & ssql)
                        End If
                        dt = ld_GetDatatable(ssql, CommonFunction.TransferDBEntity, CommonFunction.TransferConnStr, CommonFunction.objParameters(0), msg, CommonFunction.strCCMSysType)
                    Else
                        ssql = ""
                        ssql = ssql + " select 1 "
                        ssql = ssql + " from CCM_Working_Model cwm "
                        ' Unlike the other branch, this one requires cof_status to match
                        ' StatusDeliveryCof2 instead of excluding it. It compares firm_no exactly
                        ' with strfirmno and ignores the firm selected in leldfirmname.
                        ssql = ssql + " inner join CCM_Working_Execute as CWE on cwm.firm_no = CWE.firm_no and cwm.sbjcof_item_no = CWE.sbjcof_item_no "
                        ssql = ssql + " where CWE.cof_status like '" + StringClass.StatusDeliveryCof2 + "' "
                        ssql = ssql + " and CWE.firm_no ='" + Replace(strfirmno, "'", "''") + "' "
                        If CommonFunction.strCCMSysType = SysType.SysyTypes Then
                            CommonFunction.strRandomCode = CStr(Rnd())
                            ssql = ssql + " --" + CommonFunction.strRandomCode
                            Logger.WriteLog(LogCategory.Debug, "ssql:" & ssql)
                            ssql = CommonCryptoEngine.EncryptSql(ssql, CommonCryptoEngine.GeneralKey)
                            Logger.WriteLog(LogCategory.Debug, "ssql:" & ssql)
                        End If
                        dt = ld_GetDatatable(ssql, CommonFunction.TransferDBEntity, CommonFunction.TransferConnStr, CommonFunction.objParameters(0), msg, CommonFunction.strCCMSysType)
                    End If
                    ' A Nothing DataTable skips both the success flag and the message, so the
                    ' caller receives False silently.
                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ld_Checkowrkcloseornot = True
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(CCMService.Common.StringClass.ReminderNoRcd + CCMService.Common.StringClass.stringtongyi, CCMService.Common.StringClass.stringnote)
                            ld_Checkowrkcloseornot = False
                        End If
                    End If
                    dt = Nothing
                ' The seal-status check only asks whether the firm exists in ccm_firm_info_com,
                ' again combining the strfirmno prefix with the selected firm.
                Case StringClass.StatusSealCof1
                    ssql = ""
                    ssql = ssql + " select * "
                    ssql = ssql + " from ccm_firm_info_com as cfic "
                    ssql = ssql + " where cfic.firm_no like '" + Replace(strfirmno, "'", "''") + "%' "
                    ' Here EditValue.ToString() is called directly, so a Nothing EditValue raises
                    ' an exception, which the Catch logs, and the function returns False.
                    ssql = ssql + " and cfic.firm_no='" + Replace(leldfirmname.EditValue.ToString(), "'", "''") + "' "
                    If CommonFunction.strCCMSysType = SysType.SysyTypes Then
                        CommonFunction.strRandomCode = CStr(Rnd())
                        ssql = ssql + " --" + CommonFunction.strRandomCode
                        Logger.WriteLog(LogCategory.Debug, "ssql:" & ssql)
                        ssql = CommonCryptoEngine.EncryptSql(ssql, CommonCryptoEngine.GeneralKey)
                        Logger.WriteLog(LogCategory.Debug, "ssql:" & ssql)
                    End If
                    dt = ld_GetDatatable(ssql, CommonFunction.TransferDBEntity, CommonFunction.TransferConnStr, CommonFunction.objParameters(0), msg, CommonFunction.strCCMSysType)

                    If Not dt Is Nothing Then
                        If dt.Rows.Count > 0 Then
                            ld_Checkowrkcloseornot = True
                        Else
                            Dim rs As DialogResult
                            ' The function returns False whatever button the user presses in this
                            ' confirmation dialog.
                            rs = DevExpress.XtraEditors.XtraMessageBox.Show(CCMService.Common.StringClass.Reminder + StringClass.reminder_seal + CCMService.Common.StringClass.stringqueren, CCMService.Common.StringClass.stringnote)
                            ld_Checkowrkcloseornot = False
                        End If
                    End If
                    dt = Nothing
                ' Any other status runs no query and returns False.
                Case Else
            End Select
        Catch ex As Exception
            CommonFunction.ld_WriteExceptionLog(ex, Nothing)
        End Try

    End Function

End Class
