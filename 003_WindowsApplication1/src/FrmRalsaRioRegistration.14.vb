' Builds the parameter list for an upload and picks which stored procedure receives it. The choice
' depends on the exchange code passed in and on the form's check boxes, combo boxes and date
' editors. AddParameters appends "name type:=value" strings to the caller's ArrayList: first a
' common block of ten entries, then entries specific to the branch chosen by pcExchCode. In most
' branches it then hands the list and a procedure name to GenGBoxFun and reports that name back
' through the ByRef pcProcName. Option Compare Text makes every = comparison and Select Case match
' here case-insensitive, so "account opening" in the combo selects the same branch as "Account
' Opening".
Option Compare Text

Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports CCMService.Authentication
Imports CCMService.Entity
Imports CCMService.FileInformation
Imports CCMService.ViewReport.CLS
Imports ChilkatDotNet4
Imports demo
Imports DevExpress.XtraBarsGenericGallery
Imports DevExpress.XtraEditors.CalcEditor.Native
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraTreeList.Nodes
Imports Oracle.ManagedDataAccess.Client

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Local Function above button bind event"
    ''' <summary>
    ''' Returns True once any branch for pcExchCode has run, and False when no Case matches. Entries
    ''' are only appended and the list is never cleared, so anything the caller already put in
    ''' poAraylist stays at the front. Worked example: pcExchCode "2", combo text "Account Opening"
    ''' and pcExchange "MCX3 " give 10 common, 7 shared and 3 action/date entries, 20 in all. The
    ''' trailing space is removed by Trim before the test, and pcProcName becomes
    ''' PKG_MCX_UCC_API.PRC_UPLOAD_UCC.
    ''' </summary>
    Private Function AddParameters(ByRef poAraylist As ArrayList, ByRef pcProcName As String,
                                         ByVal pcExchCode As String, ByVal pcFirm As String,
                                         ByVal pcClientFileName As String, ByVal pcExchange As String,
                                         ByVal pcUccFileName As String, lbUploadbyAPI As Boolean) As Boolean
        Dim lnIndex As Integer
        ' p_id is a fixed number on every call. In the common block, the user comes from
        ' GblCompCode and p_ExchangeCodeFromUI from GblExchCode, not from the pcExchCode argument.
        lnIndex = poAraylist.Add("p_id number:=68702")
        ' pcFirm is concatenated as given, with no trimming or quoting, so the value text is
        ' exactly what the caller passed.
        poAraylist.Add("p_firm varchar2:=" + pcFirm)
        poAraylist.Add("p_user varchar2:=" + GblCompCode)
        ' Check boxes become 1 or 0. IIf returns an Object that & turns into text, so a ticked box
        ' yields "p_RegClientFlag number:=1" and an unticked one "p_RegClientFlag number:=0".
        lnIndex = poAraylist.Add("p_RegClientFlag number:=" & IIf(chkselectedclient.Checked, 1, 0))
        lnIndex = poAraylist.Add("p_ClientFileName varchar2:=" + pcClientFileName)
        lnIndex = poAraylist.Add("p_ExchangeCodeFromUI varchar2:=" + GblExchCode)
        ' pcExchange is sent untrimmed as p_ucc, while most branch tests below compare its trimmed
        ' form, so a value with a trailing space still selects the trimmed branch but travels with
        ' the space.
        lnIndex = poAraylist.Add("p_ucc varchar2:=" + pcExchange)
        ' The pcUccFileName argument is the one that feeds p_RejFileName; pcClientFileName went to
        ' p_ClientFileName just above.
        lnIndex = poAraylist.Add("p_RejFileName varchar2:=" + pcUccFileName)
        ' Declared varchar2, yet it carries the same 1/0 text as the numeric flags around it,
        ' because the IIf result is concatenated the same way.
        poAraylist.Add("p_UnexpDocVerfile varchar2:=" & IIf(chkonlyunexpclient.Checked, 1, 0))
        lnIndex = poAraylist.Add("p_expPanfile varchar2:=" & IIf(chkexportPAN.Checked, 1, 0))
        ' Only pcExchCode selects the Case. Inside each Case, the combo text, the closure check
        ' boxes and pcExchange choose the procedure. The first matching If/ElseIf wins, so
        ' reordering the tests changes which procedure runs when several conditions hold at once.
        Select Case pcExchCode
            Case "2"
                ' These seven entries are added before any sub-branch test, so every procedure
                ' chosen in this case receives them ahead of its own extra entries.
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                ' The value text here is two double-quote characters, produced by the doubled
                ' quotes inside the VB literal.
                poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                ' The batch number is the raw Text of ntxtBatchno, passed as-is with no check that
                ' it holds digits.
                poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                ' Account Opening needs both the combo match and a trimmed pcExchange of MCX2 or
                ' MCX3. Only then are p_Action 1 and the two dates appended, making 20 entries in
                ' total.
                If CmbBulkUccOption.Text = "Account Opening" AndAlso (pcExchange.Trim = "MCX2" Or pcExchange.Trim = "MCX3") Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    ' The dates are the editors' displayed Text rather than their EditValue, so
                    ' the string format follows the editor's display settings.
                    poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    ' GenGBoxFun receives the list exactly as built up to this point. pcProcName
                    ' is set to the same name afterwards so the caller learns which procedure was
                    ' used.
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)  ' For MCX UCC APIS through Firm WISE
                    pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
                ElseIf ChkAccClosoure.Checked = True Then
                    lnIndex = poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkAccClosoure.CheckState = CheckState.Checked, "1", "2"))
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC"
                ElseIf CmbBulkUccOption.Text = "Account Modification" AndAlso pcExchange.Trim = "MCX2" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_BULKUPLOADUCC", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_BULKUPLOADUCC"
                ElseIf CmbBulkUccOption.Text = "" AndAlso (pcExchange.Trim = "MCX2" Or pcExchange.Trim = "MCX3" Or pcExchange.Trim = "" Or pcExchange.Trim = "") Then
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "Client UCC Search" AndAlso pcExchange.Trim = "MCX2" Then
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_GETUCCDETAILS", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_GETUCCDETAILS"
                ElseIf ChkAccClosoure.Checked = True AndAlso (pcExchange.Trim = "MCX2" Or pcExchange.Trim = "MCX3" Or pcExchange.Trim = "MCX") Then
                    ' Sub-UCC Closure
                    poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkAccClosoure.CheckState = CheckState.Checked, "1", "2"))
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC"
                ElseIf ChkSegmentClosoure.Checked = True Then
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_NSEUPLOAD_SEGCLOUCC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_NSEUPLOAD_SEGCLOUCC"
                Else
                    ' Fallback branch. This comparison is not trimmed, so "mcx" matches in any
                    ' letter case, but "MCX " with a space does not and falls to the Else.
                    If pcExchange = "MCX" Then
                        ' The option combo's text becomes P_CHOICE, followed by a p_Choice2 whose
                        ' value text is two single quotes.
                        poAraylist.Add("P_CHOICE varchar2:=" + cmbOption.Text)
                        lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                        Call GenGBoxFun("pkg_mcx_ucc_UPLOAD.PRC_UPLOAD_UCC", poAraylist)  ' For MCX UCC APIS through Firm WISE
                        pcProcName = "pkg_mcx_ucc_UPLOAD.PRC_UPLOAD_UCC"
                    Else
                        ' P_TYPE is "1" only when the segment-closure box's CheckState is Checked,
                        ' and "2" otherwise.
                        lnIndex = poAraylist.Add("P_TYPE number:=" &
                                        IIf(ChkSegmentClosoure.CheckState = CheckState.Checked, "1", "2"))
                        ' lbUploadbyAPI decides which choice entry is sent: p_choice1 carrying
                        ' 'APIDir' in single quotes, or p_Choice2 carrying two single quotes.
                        ' Exactly one of the two is added.
                        If lbUploadbyAPI = True Then 'for UCC Upload Through API
                            lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                        Else
                            lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                        End If

                        ' For modification an extra p_Choice3 is appended after the choice entry,
                        ' so it is the last entry before the call.
                        If CmbBulkUccOption.Text = "Account Modification" Then
                            lnIndex = poAraylist.Add("p_Choice3 varchar2:=''")
                        End If
                        Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)
                        pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
                    End If
                End If
            ' This branch adds its entries unconditionally and always names
            ' PKG_MCX_UCC_API.PRC_UPLOAD_UCC. None of the check boxes or the combo influence which
            ' procedure is chosen here; they only set flag values.
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                lnIndex = poAraylist.Add("P_TYPE number:=" &
                                IIf(ChkSegmentClosoure.CheckState = CheckState.Checked, "1", "2"))
                lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)
                pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
            ' This branch adds six entries and sets pcProcName without calling GenGBoxFun, yet the
            ' function still returns True.
            Case ""
                poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                pcProcName = ""
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                pcProcName = ""
            Case ""
                poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                poAraylist.Add("")
                lnIndex = poAraylist.Add("")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                ' As elsewhere, lbUploadbyAPI selects either the 'APIDir' p_choice1 entry or the
                ' p_Choice2 entry, appended after the inactive-client flag.
                If lbUploadbyAPI = True Then 'for UCC Upload Through API
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                Else
                    lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                End If
                ' Both outcomes of the commodity test call GenGBoxFun with the list as built so
                ' far, before any of the combo tests below add more entries.
                If chkCommodityItems.Checked = True Then
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                Else
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                End If
                ' The list is not reset between calls. If this test holds, the following
                ' GenGBoxFun call receives every entry already passed to the earlier call plus the
                ' three new ones.
                If CmbBulkUccOption.Text = "" Then
                    lnIndex = poAraylist.Add("" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                End If
                ' This chain is separate from the If above, so on one call both can append entries
                ' and call GenGBoxFun. Within the chain, only the first matching test runs.
                If CmbBulkUccOption.Text = "" Then
                    poAraylist.Add("" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    lnIndex = poAraylist.Add("" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    lnIndex = poAraylist.Add("" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                End If
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("")
                lnIndex = poAraylist.Add("")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                Call GenGBoxFun("", poAraylist)
                pcProcName = ""
            ' The commodity box controls two optional entries. When it is unchecked, an extra
            ' leading entry and p_CompulsoryDis are added; when it is checked, both are left out
            ' and the list is two entries shorter.
            Case "", ""
                If chkCommodityItems.Checked = False Then lnIndex = poAraylist.Add("" & 1)
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                ' This case's shared block has no p_batch. The branches that need the batch number
                ' append it themselves further down.
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                ' p_modifiedclientdata is encoded 1 or 0 from chkmodifieddata.Checked and is
                ' present in every branch of this case.
                poAraylist.Add("p_modifiedclientdata number:=" & IIf(chkmodifieddata.Checked, 1, 0))
                If chkCommodityItems.Checked = False Then poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.CheckState = CheckState.Checked, 1, 0))
                ' Account closure is tested first in this case and goes to
                ' PKG_MCX_CLIENT_INFO.PRC_UCCUPLOAD_PROC whatever pcExchange and the combo hold.
                If ChkAccClosoure.Checked = True Then ' Closure
                    lnIndex = poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkAccClosoure.CheckState = CheckState.Checked, "1", "2"))
                    Call GenGBoxFun("PKG_MCX_CLIENT_INFO.PRC_UCCUPLOAD_PROC", poAraylist)
                    pcProcName = "PKG_MCX_CLIENT_INFO.PRC_UCCUPLOAD_PROC"
                ElseIf CmbBulkUccOption.Text = "Account Opening" AndAlso pcExchange.Trim = "MCX2" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
                ElseIf CmbBulkUccOption.Text = "Account Modification" AndAlso pcExchange.Trim = "MCX2" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_BULKUPLOADUCC", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_BULKUPLOADUCC"
                ElseIf CmbBulkUccOption.Text = "" AndAlso pcExchange.Trim = "MCX3" Then
                    lnIndex = poAraylist.Add("P_CHOICE varchar2:=" + cmbOption.Text)
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "" AndAlso pcExchange.Trim = "MCX3" Then
                    lnIndex = poAraylist.Add("P_CHOICE varchar2:=" + cmbOption.Text)
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "" AndAlso pcExchange.Trim = "MCX3" Then
                    lnIndex = poAraylist.Add("P_CHOICE varchar2:=" + cmbOption.Text)
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "" AndAlso pcExchange.Trim = "MCX3" Then
                    lnIndex = poAraylist.Add("P_CHOICE varchar2:=" + cmbOption.Text)
                    ' In this branch lbUploadbyAPI decides the choice entry, whereas the
                    ' neighbouring MCX3 branches always send 'APIDir'.
                    If lbUploadbyAPI = True Then 'for UCC Upload Through API
                        lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Else
                        lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                    End If
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf pcExchange = "MCX3" Then
                    lnIndex = poAraylist.Add("P_CHOICE varchar2:=" + cmbOption.Text)
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Call GenGBoxFun("pkg_MCX_ucc_UPLOAD.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "pkg_MCX_ucc_UPLOAD.PRC_UPLOAD_UCC"
                ElseIf CmbBulkUccOption.Text = "" AndAlso pcExchange.Trim = "MCX2" Then
                    poAraylist.Add("p_Action number:=" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    ' The category lookup's EditValue is concatenated directly onto the entry text
                    ' after the two dates.
                    lnIndex = poAraylist.Add("" & leucccategory.EditValue)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "" Then
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf chkCommodityItems.Checked = True Then
                    lnIndex = poAraylist.Add("p_modifiedclientdata number:=" & IIf(chkmodifieddata.CheckState = CheckState.Checked, "1", "2"))
                    Call GenGBoxFun("PKG_CLIENT_REG_AUDIT.PRC_UPL_CLIENTCOMD_UCC", poAraylist)
                    pcProcName = "PKG_CLIENT_REG_AUDIT.PRC_UPL_CLIENTCOMD_UCC"
                ElseIf CmbBulkUccOption.Text = "Account Opening" Then
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC"
                    'For NEW CKYC UCC request
                ElseIf CmbBulkUccOption.Text = "Client Document Re-Verification" Or CmbBulkUccOption.Text = "New CKYC Details" Then
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    If CmbBulkUccOption.Text = "New CKYC Details" Then
                        pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_CKYC_UPLOAD_UCC"
                        Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_CKYC_UPLOAD_UCC", poAraylist)
                    Else
                        pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_REV_UPLOAD"
                        Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_REV_UPLOAD", poAraylist)
                    End If
                ElseIf CmbBulkUccOption.Text = "" Then
                    lnIndex = poAraylist.Add("" & 1)
                    poAraylist.Add("" & 0)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                Else
                    ' Final fallback of this case: P_TYPE from the segment-closure CheckState,
                    ' then the API or non-API choice entry, sent to
                    ' PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC.
                    lnIndex = poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkSegmentClosoure.CheckState = CheckState.Checked, "1", "2"))
                    If lbUploadbyAPI = True Then 'for UCC Upload Through API
                        poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Else
                        lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                    End If
                    Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC"
                End If
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                poAraylist.Add("")
                poAraylist.Add("")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                ' p_BankAddressReplace is 1 only when chkbkbraddrepla's CheckState is Checked, and
                ' it is appended before any of the sub-branch tests.
                lnIndex = poAraylist.Add("p_BankAddressReplace number:=" & IIf(chkbkbraddrepla.CheckState = CheckState.Checked, 1, 0))
                ' Opening and search here require a trimmed BSE2F. Unlike the MCX2 search earlier,
                ' this search sends p_Action 1 before the dates.
                If CmbBulkUccOption.Text = "Account Opening" AndAlso pcExchange.Trim = "BSE2F" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "Client UCC Search" AndAlso pcExchange.Trim = "BSE2F" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_GETUCCDETAILS", poAraylist)
                    pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_GETUCCDETAILS"
                ElseIf chkCommodityItems.Checked = True Then
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf ChkAccClosoure.Checked = True AndAlso pcExchange.Trim = "BSE2F" Then
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                Else
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                End If
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                poAraylist.Add("")
                lnIndex = poAraylist.Add("")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                lnIndex = poAraylist.Add("p_BankAddressReplace number:=" & IIf(chkbkbraddrepla.CheckState = CheckState.Checked, 1, 0))
                ' Same opening and search tests as the previous case. Any other combo value falls
                ' to the single Else.
                If CmbBulkUccOption.Text = "Account Opening" AndAlso pcExchange.Trim = "BSE2F" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "Client UCC Search" AndAlso pcExchange.Trim = "BSE2F" Then
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_GETUCCDETAILS", poAraylist)
                    pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_GETUCCDETAILS"
                Else
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                End If
            ' This case has no shared block. Each of its five branches adds its own segment,
            ' member, batch, inactive and compulsory entries, so a change to one of these must be
            ' repeated in every branch.
            Case ""
                ' Closure is accepted only for the listed trimmed pcExchange values, and it adds
                ' P_TYPE after the compulsory flag.
                If ChkAccClosoure.Checked AndAlso (pcExchange.Trim = "MCX2" Or pcExchange.Trim = "MCX3" Or pcExchange.Trim = "MCX" Or pcExchange.Trim = "") Then
                    lnIndex = poAraylist.Add("p_segment number:=" & 1)
                    lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    lnIndex = poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkAccClosoure.CheckState = CheckState.Checked, "1", "2"))
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC"
                ElseIf CmbBulkUccOption.Text = "" And pcExchange.Trim = "" Then
                    lnIndex = poAraylist.Add("p_segment number:=" & 1)
                    lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                    poAraylist.Add("p_allmembers2 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    lnIndex = poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    lnIndex = poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("", poAraylist)
                    pcProcName = ""
                ElseIf CmbBulkUccOption.Text = "Account Opening" AndAlso pcExchange.Trim = "" Then
                    poAraylist.Add("p_segment number:=" & 1)
                    poAraylist.Add("p_allMembers varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                    poAraylist.Add("p_allmembers2 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_Action number:=" & 1)
                    poAraylist.Add("P_StartDate date:=" + dteditStartOpening.Text)
                    poAraylist.Add("P_EndDate date:=" + dteditEndOpening.Text)
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
                ElseIf ChkSegmentClosoure.Checked = True Then
                    lnIndex = poAraylist.Add("p_segment number:=" & 1)
                    lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                    poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_NSEUPLOAD_SEGCLOUCC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_NSEUPLOAD_SEGCLOUCC"
                Else
                    lnIndex = poAraylist.Add("p_segment number:=" & 1)
                    lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                    lnIndex = poAraylist.Add("")
                    lnIndex = poAraylist.Add("")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    lnIndex = poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkSegmentClosoure.CheckState = CheckState.Checked, "1", "2"))
                    If lbUploadbyAPI = True Then 'for UCC Upload Through API
                        poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Else
                        lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                    End If
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
                End If
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                ' This case adds p_BankAddressReplace like the earlier BSE2F cases but has no
                ' sub-branches, so the check boxes affect only the flag values.
                lnIndex = poAraylist.Add("p_BankAddressReplace number:=" & IIf(chkbkbraddrepla.CheckState = CheckState.Checked, 1, 0))
                Call GenGBoxFun("", poAraylist)
                pcProcName = ""
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                Call GenGBoxFun("", poAraylist)
                pcProcName = ""
            Case ""
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                Call GenGBoxFun("", poAraylist)
                pcProcName = ""
            Case ""
                poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                ' The same API/non-API choice rule applies here, appended last before the call.
                If lbUploadbyAPI = True Then 'for UCC Upload Through API
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                Else
                    lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                End If
                Call GenGBoxFun("", poAraylist)
                pcProcName = ""
            Case ""
                ' Closure takes precedence over segment closure here regardless of pcExchange,
                ' unlike the earlier case that also requires a listed exchange value.
                If ChkAccClosoure.Checked = True Then
                    lnIndex = poAraylist.Add("p_segment number:=" & 1)
                    lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    lnIndex = poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkAccClosoure.CheckState = CheckState.Checked, "1", "2"))
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_UCCUPLOAD_PROC"
                ElseIf ChkSegmentClosoure.Checked = True Then
                    poAraylist.Add("p_segment number:=" & 1)
                    poAraylist.Add("p_allMembers varchar2:=""""")
                    poAraylist.Add("p_allmembers1 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    Call GenGBoxFun("PKG_NSECLIENT_REGISTRATION.PRC_NSEUPLOAD_SEGCLOUCC", poAraylist)
                    pcProcName = "PKG_NSECLIENT_REGISTRATION.PRC_NSEUPLOAD_SEGCLOUCC"
                Else
                    ' Fallback mirrors the earlier one: base entries, P_TYPE, then the choice
                    ' entry, sent to PKG_MCX_UCC_API.PRC_UPLOAD_UCC.
                    lnIndex = poAraylist.Add("p_segment number:=" & 1)
                    poAraylist.Add("p_allMembers varchar2:=""""")
                    poAraylist.Add("p_allmembers1 varchar2:=""""")
                    poAraylist.Add("p_allmembers2 varchar2:=""""")
                    lnIndex = poAraylist.Add("p_batch varchar2:=" + ntxtBatchno.Text)
                    lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                    lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.Checked, 1, 0))
                    poAraylist.Add("P_TYPE number:=" &
                                    IIf(ChkSegmentClosoure.CheckState = CheckState.Checked, "1", "2"))
                    If lbUploadbyAPI = True Then 'for UCC Upload Through API
                        poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                    Else
                        lnIndex = poAraylist.Add("p_Choice2 varchar2:=''")
                    End If
                    Call GenGBoxFun("PKG_MCX_UCC_API.PRC_UPLOAD_UCC", poAraylist)
                    pcProcName = "PKG_MCX_UCC_API.PRC_UPLOAD_UCC"
                End If
            Case ""
                ' A leading entry is added before p_segment, and this case sends no p_batch. The
                ' compulsory flag is read from CheckState rather than Checked.
                lnIndex = poAraylist.Add("" & 1)
                lnIndex = poAraylist.Add("p_segment number:=" & 1)
                lnIndex = poAraylist.Add("p_allMembers varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers1 varchar2:=""""")
                lnIndex = poAraylist.Add("p_allmembers2 varchar2:=""""")
                lnIndex = poAraylist.Add("p_ignoreInactiveCl number:=" & IIf(chkignoreinactivecl.Checked, 1, 0))
                lnIndex = poAraylist.Add("p_modifiedclientdata number:=" & IIf(chkmodifieddata.Checked, 1, 0))
                lnIndex = poAraylist.Add("p_CompulsoryDis Number:=" & IIf(chkSendCompulBankDetails.CheckState = CheckState.Checked, 1, 0))
                lnIndex = poAraylist.Add("P_TYPE number:=" &
                                IIf(ChkSegmentClosoure.CheckState = CheckState.Checked, "1", "2"))
                ' lbUploadbyAPI picks the choice entry after P_TYPE, and the list then goes to
                ' PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC.
                If lbUploadbyAPI = True Then 'for UCC Upload Through API
                    lnIndex = poAraylist.Add("p_choice1 varchar2:=" + "'APIDir'")
                Else
                    poAraylist.Add("p_Choice2 varchar2:=''")
                End If
                Call GenGBoxFun("PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC", poAraylist)
                pcProcName = "PKG_BSEMF_CLIENTINFO.PRC_UPLOAD_UCC"
            ' An unmatched pcExchCode returns before GenGBoxFun is called. pcProcName keeps the
            ' caller's value, and the list already holds the ten common entries.
            Case Else
                Return False
        End Select

        ' True means only that a Case matched, including branches that never call GenGBoxFun. It
        ' says nothing about whether the procedure call succeeded.
        Return True
    End Function

#End Region

End Class
