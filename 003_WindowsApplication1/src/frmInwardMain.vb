' Loads one inward record, chosen by serial, into this form and then fetches related data. The
' first query's first row is copied either into the inward panel (the "In" controls) or into the
' detail panel (the "Out" controls), depending on the form-level flag IsDetailSelected. A second
' lookup then fetches the account-open date unless the record is rejected. The last reject reason
' and the insurance details follow. The method reads and updates the shared fields
' IsDetailSelected and lcStatus, and Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text
Imports Microsoft.Win32
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports Oracle.ManagedDataAccess
Imports Excel = Microsoft.Office.Interop.Excel
Imports WindowsApplication1.clsData
Imports System.Windows.Forms
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Convert
Imports ChilkatDotNet4
Imports System.IO.IsolatedStorage
Imports System
Imports System.Net.Mail
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports DevExpress.XtraPrinting
Imports System.Security.Cryptography
Imports MailKit.Net.Smtp
Imports MimeKit
Imports MailKit
Imports System.Net.Security
Imports System.DirectoryServices.Protocols
Imports System.DirectoryServices
Imports System.DirectoryServices.AccountManagement
Imports System.Data.DataTable
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "User Defined"

    ''' <summary>
    ''' The lcserial argument is passed to both inward queries and to DisplayInsuranceDetails, so
    ''' all three sections describe the same record.
    ''' </summary>
    Public Sub DisplayInwardRecords(lcserial As String)
        Try
            Dim lcData As New DataTable
            Dim lcStrSql As String, lcInwNo As String
            lcInwNo = ""
            ' The query text is built with the employee number, the user role and the date range
            ' read from the datefrom/dateTo controls, so a record outside that range or that
            ' role's scope returns no rows.
            lcStrSql = objSQl.getInwardfill(mod_Core.c_Inward, 8, lcEmpno, mod_Core.gUserRole, 1, mod_Core.GetDateRange("datefrom_Date", "dateTo_Date"), lcserial, mod_Core.gstrCOConnectionString)
            lcData = mod_Core.ReturnDatatablePB(lcStrSql, mod_Core.gstrCOConnectionString)
            ' A Nothing result returns at once and skips everything below, including the reset of
            ' IsDetailSelected and the reject-reason and insurance loads.
            If lcData Is Nothing Then Return
            ' With zero rows no field is filled, but the reset, the reject reason and the
            ' insurance details still run after this block.
            If lcData.Rows.Count > 0 Then
                ' While IsDetailSelected is False the "In" controls receive the data; otherwise
                ' the "Out" branch below fills the detail panel.
                If IsDetailSelected = False Then
                    ' The value is assigned without ToString, so a DBNull inward number raises an
                    ' exception that lands in the Catch with the form partly filled.
                    ntxtInwardNo.Text = lcData.Rows(0)("INWARD_NUMBER")
                    dtInwardDate.DateTime = lcData.Rows(0)("INWARD_DATE").ToString.Trim
                    ' The IsDate guard turns a blank or null received date into an empty editor
                    ' instead of a conversion error.
                    If Not IsDate(lcData.Rows(0)("RECEIVED_DATE")) Then dtReceivedDate.Text = "" Else dtReceivedDate.DateTime = lcData.Rows(0)("RECEIVED_DATE")
                    ctxtInAcSpecificCode.Text = lcData.Rows(0)("FORM_SPECIFIC").ToString.Trim
                    ctxtInClientCode.Text = lcData.Rows(0)("CLIENT_ID").ToString.Trim
                    ctxtInFirstName.Text = lcData.Rows(0)("FIRSTNAME").ToString.Trim
                    ctxtInMiddleName.Text = lcData.Rows(0)("MIDDLENAME").ToString.Trim
                    ctxtInLastName.Text = lcData.Rows(0)("LASTNAME").ToString.Trim
                    ctxtInPAN.Text = lcData.Rows(0)("PANNO").ToString.Trim
                    ' The lookup gets its key from ACCOUNT_TYPE, and then its display text from
                    ' ACC_TYPE.
                    leInAccountType.EditValue = lcData.Rows(0)("ACCOUNT_TYPE").ToString.Trim
                    leInAccountType.Text = lcData.Rows(0)("ACC_TYPE").ToString.Trim
                    leInDocumentType.EditValue = lcData.Rows(0)("DOC_REQ_TYPE")
                    leInDocumentType.Text = lcData.Rows(0)("DOCUMENT_REQ_TYPE").ToString.Trim
                    ctxtInBranchCode.Text = lcData.Rows(0)("ACCOUNT_OPEN_BRANCH").ToString.Trim
                    ctxtInRM.Text = lcData.Rows(0)("RM_CODE").ToString.Trim
                    ctxtInSM.Text = lcData.Rows(0)("SM_CODE").ToString.Trim
                    ' lcStatus is a form-level field; the hold check below, the reject test after
                    ' the fill, and the ACOPEN override all read it.
                    lcStatus = lcData.Rows(0)("STATUS").ToString.Trim
                    ctxtInstatus.Text = lcData.Rows(0)("STATUS_DESC").ToString.Trim
                    ddpinwarddob.Text = lcData.Rows(0)("BIRTH_DATE").ToString.Trim
                    ctxtInresnumber.Text = lcData.Rows(0)("RES_NO").ToString.Trim
                    ctxtInMobileno.Text = lcData.Rows(0)("MOBILE_NO").ToString.Trim
                    ctxtInOfficeno.Text = lcData.Rows(0)("OFF_NO").ToString.Trim
                    ctxtInEmailID.Text = lcData.Rows(0)("EMAILID").ToString.Trim
                    ctxtInEmailID.ToolTip = lcData.Rows(0)("EMAILID").ToString.Trim
                    ctxtINRemark.Text = lcData.Rows(0)("HANDLING_REMARKS").ToString.Trim
                    ctxtMaker.Text = lcData.Rows(0)("MAKER_ID").ToString.Trim

                    ctxtChecker.Text = lcData.Rows(0)("CHECKER_ID").ToString.Trim

                    ctxtldregioncode.Text = lcData.Rows(0)("LD_REGION_CODE").ToString.Trim
                    cmbInwardMode.Text = lcData.Rows(0)("INWARD_MODE").ToString.Trim
                    LeDpScheme.Text = lcData.Rows(0)("DP_SCHEME").ToString.Trim
                    cmbTokenbypass.Text = lcData.Rows(0)("BYPASS_TOKEN").ToString.Trim
                    cmbkraflag.Text = lcData.Rows(0)("KRA_FLAG").ToString.Trim
                    ctxtInPOD.Text = lcData.Rows(0)("POD").ToString.Trim
                    cmbAttempt.Text = lcData.Rows(0)("ATTEMPT").ToString.Trim
                    ' Because comparisons ignore case, a status of "ho" also ticks the hold box.
                    chkhold.Checked = IIf(lcStatus = "HO", True, False)
                    ' Once loaded, the name and e-mail fields are locked against editing.
                    ctxtInFirstName.Properties.ReadOnly = True
                    ctxtInMiddleName.Properties.ReadOnly = True
                    ctxtInLastName.Properties.ReadOnly = True
                    ctxtInEmailID.Properties.ReadOnly = True

                    ' The raw birth-date and POD strings go to helper routines, and the "I" flag
                    ' marks the inward panel, as "O" does in the other branch.
                    ddpININDob(lcData.Rows(0)("BIRTH_DATE").ToString.Trim)
                    ddpINCorpIncorDate(lcData.Rows(0)("POD").ToString.Trim, "I"c)
                    LoadNebfdetails(ctxtInAcSpecificCode.Text.ToString.Trim, "I"c)
                    If lcData.Rows(0)("TELECALLER").ToString.Trim = "Y" Then
                        chkTelcaller.CheckState = CheckState.Checked
                    Else
                        chkTelcaller.CheckState = CheckState.Unchecked
                    End If
                    If lcData.Rows(0)("AUDITOR").ToString.Trim = "Y" Then
                        ChkAuditor.CheckState = CheckState.Checked
                    Else
                        ChkAuditor.CheckState = CheckState.Unchecked
                    End If
                    CmbteleRemarks.Text = lcData.Rows(0)("TELERMASK").ToString.Trim
                    CmbAuditorRemarks.Text = lcData.Rows(0)("AUDITORREMARKS").ToString.Trim
                    cTxttelecallerRejection.Text = lcData.Rows(0)("TELECALLERREJECTION").ToString.Trim
                    cTxttelecallerRejection.ToolTip = lcData.Rows(0)("TELECALLERREJECTION").ToString.Trim
                    cTxtASM.Text = Convert.ToString(lcData.Rows(0)("REGION_CHECKBY"))
                    cTxtAVP.Text = Convert.ToString(lcData.Rows(0)("ZONE_CHECKBY"))
                    ctxtOtherReason.Text = lcData.Rows(0)("MODIFIED_DESC").ToString.Trim
                    ctxtChecker2.Text = lcData.Rows(0)("CHECKER_ID2").ToString.Trim
                    ctxteqcommformcode.Text = lcData.Rows(0)("EQUIFAX_FROM_CODE").ToString.Trim
                    ctxtdematcode.Text = lcData.Rows(0)("DEMAT_ACCOUNT_NO").ToString.Trim
                    ctxtRequestNo.Text = lcData.Rows(0)("REQUEST_NUMBER").ToString.Trim
                    ' Grid row i is filled from column ATTEMPT_(i+1): a three-row grid reads
                    ' ATTEMPT_1 to ATTEMPT_3, and a row with no matching column throws into the
                    ' Catch.
                    If gridViewAtt.RowCount > 0 Then
                        For i = 0 To gridViewAtt.RowCount - 1
                            gridViewAtt.SetRowCellValue(i, "COL_DESC", lcData.Rows(0)("ATTEMPT_" & i + 1).ToString.Trim)
                        Next
                    End If
                    ' The attempt number selects a grid row one lower. For example, "2" shows row
                    ' 1's COL_DESC, which came from ATTEMPT_2. Non-numeric text gives Val 0 and an
                    ' empty remark.
                    If Val(cmbAttempt.Text.Trim) > 0 Then
                        PopupAttemptRemark.Text = gridViewAtt.GetRowCellValue(Val(cmbAttempt.Text.Trim) - 1, "COL_DESC")
                    Else
                        PopupAttemptRemark.Text = ""
                    End If
                    chkPhysicalDocReceived.Checked = IIf(lcData.Rows(0)("PHYSICAL_DOC_RECD").ToString.Trim = "Y", True, False)
                    chkPhysicalDocVerified.Checked = IIf(lcData.Rows(0)("PHYSICAL_DOC_VERIFIED").ToString.Trim = "Y", True, False)

                    ' Element 16 of lcCoRegular decides where TYPEOFREQUEST goes: for either of
                    ' the two tested codes it goes into the lookup editor, and for any other code
                    ' into the combo, along with MODIFY_STATUS.
                    If mod_Core.lcCoRegular(16) = "HDFCSL" Or mod_Core.lcCoRegular(16) = "HDFCTC" Then
                        lesslmodreqtype.SetEditValue(lcData.Rows(0)("TYPEOFREQUEST").ToString)
                    Else
                        ccboModificationType.Text = lcData.Rows(0)("TYPEOFREQUEST").ToString.Trim()
                        ctxtmodifystatus.Text = lcData.Rows(0)("MODIFY_STATUS").ToString.Trim()
                    End If
                    If lcData.Rows(0)("NRI_FLAG").ToString.Trim = "Y" Then
                        chkNRIflag.CheckState = CheckState.Checked
                    Else
                        chkNRIflag.CheckState = CheckState.Unchecked
                    End If
                Else
                    ' The detail branch fills a smaller set of fields; received date, hold,
                    ' attempts, physical-document flags, NRI and modification type keep whatever
                    ' they held before.
                    ctxtoutInNo.Text = lcData.Rows(0)("INWARD_NUMBER")
                    ctxtOutFormcode.Text = lcData.Rows(0)("FORM_SPECIFIC").ToString.Trim
                    ctxtOutClientCode.Text = lcData.Rows(0)("CLIENT_ID").ToString.Trim
                    ctxtOutFirstname.Text = lcData.Rows(0)("FIRSTNAME").ToString.Trim
                    ctxtOutMiddleName.Text = lcData.Rows(0)("MIDDLENAME").ToString.Trim
                    ctxtOutLastName.Text = lcData.Rows(0)("LASTNAME").ToString.Trim
                    ctxtOutPAN.Text = lcData.Rows(0)("PANNO").ToString.Trim
                    leOutAccountType.Text = lcData.Rows(0)("ACC_TYPE").ToString.Trim
                    leOutAccountType.Text = lcData.Rows(0)("ACC_TYPE").ToString.Trim
                    leOutDocumentType.EditValue = lcData.Rows(0)("DOC_REQ_TYPE")
                    leOutDocumentType.Text = lcData.Rows(0)("DOCUMENT_REQ_TYPE").ToString.Trim
                    ctxtOutBranchCode.Text = lcData.Rows(0)("ACCOUNT_OPEN_BRANCH").ToString.Trim
                    ctxtOutRM.Text = lcData.Rows(0)("RM_CODE").ToString.Trim
                    ctxtOutSM.Text = lcData.Rows(0)("SM_CODE").ToString.Trim
                    lcStatus = lcData.Rows(0)("STATUS").ToString.Trim
                    ctxtoutstatus.Text = lcData.Rows(0)("STATUS_DESC").ToString.Trim
                    ctxtOutresnumber.Text = lcData.Rows(0)("RES_NO").ToString.Trim
                    ctxtOutMobileno.Text = lcData.Rows(0)("MOBILE_NO").ToString.Trim
                    ctxtOutOfficeno.Text = lcData.Rows(0)("OFF_NO").ToString.Trim
                    ctxtOutEmailID.Text = lcData.Rows(0)("EMAILID").ToString.Trim
                    ctxtOutEmailID.ToolTip = lcData.Rows(0)("EMAILID").ToString.Trim
                    ctxtoutPOD.Text = lcData.Rows(0)("POD").ToString.Trim
                    ddpinwarddob.Text = lcData.Rows(0)("BIRTH_DATE").ToString.Trim
                    ctxtOutFirstname.Properties.ReadOnly = True
                    ctxtOutMiddleName.Properties.ReadOnly = True
                    ctxtOutLastName.Properties.ReadOnly = True
                    ctxtOutEmailID.Properties.ReadOnly = True
                    LoadNebfdetails(ctxtOutFormcode.Text.ToString.Trim, "O"c)
                    If lcData.Rows(0)("TELECALLER").ToString.Trim = "Y" Then
                        chkTelcaller.CheckState = CheckState.Checked
                    Else
                        chkTelcaller.CheckState = CheckState.Unchecked
                    End If
                    If lcData.Rows(0)("AUDITOR").ToString.Trim = "Y" Then
                        ChkAuditor.CheckState = CheckState.Checked
                    Else
                        ChkAuditor.CheckState = CheckState.Unchecked
                    End If
                    CmbteleRemarks.Text = lcData.Rows(0)("TELERMASK").ToString.Trim
                    CmbAuditorRemarks.Text = lcData.Rows(0)("AUDITORREMARKS").ToString.Trim
                    cTxttelecallerRejection.Text = lcData.Rows(0)("TELECALLERREJECTION").ToString.Trim
                    cTxtASM.Text = Convert.ToString(lcData.Rows(0)("REGION_CHECKBY"))
                    cTxtAVP.Text = Convert.ToString(lcData.Rows(0)("ZONE_CHECKBY"))
                End If
                ' The first result is dropped because lcData is reused for the account-open
                ' lookup.
                lcData = Nothing
                ' Rejected records skip the account-open lookup, leaving the open-date label
                ' unchanged.
                If lcStatus <> mod_Core.Keys.Reject Then
                    ' The form code comes from whichever panel was just filled, chosen by the same
                    ' IsDetailSelected flag.
                    lcStrSql = objSQl.getInward(mod_Core.c_Inward, 9, If(IsDetailSelected, ctxtOutFormcode.Text.ToString.Trim, ctxtInAcSpecificCode.Text.ToString.Trim), "", "", "", mod_Core.gstrCOConnectionString)
                    lcData = mod_Core.ReturnDatatablePB(lcStrSql, mod_Core.gstrCOConnectionString)
                    ' Unlike the first query, this result is not checked for Nothing, so a Nothing
                    ' return raises an exception here.
                    If lcData.Rows.Count > 0 Then
                        If lcData.Rows(0)("ACOPENDATE").ToString.Trim <> "" Then
                            ' Only the first 10 characters of LAPROCESSDATE are shown; a value
                            ' shorter than 10 characters makes Substring throw. The presence test
                            ' uses ACOPENDATE, not LAPROCESSDATE.
                            If IsDetailSelected = False Then sblblInAcOpendt.Text = lcData.Rows(0)("LAPROCESSDATE").ToString.Trim.Substring(0, 10) Else sblblOutAcOpendt.Text = lcData.Rows(0)("LAPROCESSDATE").ToString.Trim.Substring(0, 10)
                        Else
                            ' When the form was opened from "ACOPEN" and no open date exists,
                            ' lcStatus is overwritten with the Solved key for later code to read.
                            If lcCallFrom = "ACOPEN" Then lcStatus = mod_Core.Keys.Solved
                        End If
                    End If
                End If
            End If
            ' The flag is cleared so that the next call fills the inward panel unless a caller
            ' sets it again first.
            IsDetailSelected = False
            ' A second query variant, keyed only by serial, fetches the last rejection reason;
            ' lcStrSql is reused first for the SQL and then for the single value GetRecord
            ' returns.
            lcStrSql = objSQl.getInwardfill(mod_Core.c_Inward, 9, "", "", "", "", lcserial, mod_Core.gstrCOConnectionString)
            lcStrSql = objData.GetRecord(lcStrSql, mod_Core.gstrCOConnectionString)
            ctxtLastRejectReason.Text = lcStrSql
            ' Insurance details load for the same serial whether or not the main query found a
            ' row.
            DisplayInsuranceDetails(lcserial)

        Catch ex As Exception
            ' Any failure goes to the shared ErrorHandling with this form; fields already assigned
            ' before the failure stay on screen.
            ErrorHandling(ex, Me)
        End Try
    End Sub
#End Region

End Class
