' Decides whether the PAN held in the AccessibleDescription of the general-info PAN control may be
' used for the client being entered. It returns True to allow the PAN, or False after a CDSL
' message box that names the clashing PANs or client codes. The function first takes a row of
' early exits: the skip flag, a blank PAN, the institutional flag, a live CLIENT_MASTCDSL match,
' and categories 05 or SI. Then, for account types 1, 3, 5 and 7 only, it runs a first stage of
' client_detcdsl lookups when the dummy-record box is unchecked, followed by a second stage that
' both paths reach, each ending in a check of 'HOL' rows for the PAN. Every query is built in the
' single string cdsssfm and sent through DataHelper.GetData or a clsValidate GetRecord call,
' reading shared state from tx, its UCC client form and fields such as lcfirmnumber, lccsdlcde and
' lccldstyp. Option Compare Text makes every string = and <> below ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmcdslholdermove
    Inherits XtraForm

    ''' <summary>
    ''' Returns True when the PAN may be kept and False when it clashes with an existing client.
    ''' lcfirm is passed ByRef but only read here: a non-blank firm selects the firm-based lookups
    ''' and feeds the HOL firm comparison, while a blank one selects the client-code lookups. Any
    ''' path that leaves without assigning the result keeps the True set at the start. This includes
    ''' the exit after the Bank Master message and the fall-through when a lookup returns a table
    ''' with zero rows.
    ''' </summary>
    Public Function Checkpaninld(ByRef lcfirm As String) As Boolean
        Dim lcPanUpd As String
        ' lcPanUpd is only handed on to each DataHelper.GetData call; nothing in this method reads
        ' it back.
        lcPanUpd = ""
        ' Working SQL text shared by every lookup. Each block must reset it before appending,
        ' because a block that leaves it untouched will send whatever text the previous lookup
        ' left behind.
        Dim cdsssfm As String = ""
        Dim i As Integer = 0
        ' Default result, so that each early exit and each fall-through without an explicit
        ' assignment returns True.
        Checkpaninld = True

        ' A skip flag of "Y" (any case, under Option Compare Text) bypasses every PAN check.
        If lcskippancheck = "Y" Then
            Exit Function
        End If

        ' The PAN is read from the control's AccessibleDescription, not from its edit text. With
        ' nothing there after trimming, no lookup is attempted and the PAN is accepted.
        If tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim = "" Then
            Exit Function
        End If

        Dim dt As System.Data.DataTable
        ' Set further down from the holder type in tx.ClientDetails(16). Its only use is to choose
        ' which text is appended in the If Not lcInst branches, and it adds the BEN0000001/PM
        ' client-code filter when it is False.
        Dim lcInst As Boolean = False

        Try

            ' Institutional clients are accepted before any database lookup. The explicit True
            ' repeats the default.
            If lcinstitutionalclient = "Y" Then
                Checkpaninld = True
                Exit Function
            End If

            ' First lookup: a non-deleted, UCC-live CLIENT_MASTCDSL row with this PAN is enough to
            ' accept it.
            cdsssfm = " SELECT CLIENT_CD,PAN"
            cdsssfm = cdsssfm & " FROM CLIENT_MASTCDSL "
            cdsssfm = cdsssfm & ""
            ' Single quotes in the PAN are doubled so that the value stays inside the SQL string
            ' literal. For example, A'B is sent as 'A''B'. Every later PAN, firm, category and
            ' client-code value is escaped the same way.
            cdsssfm = cdsssfm & " WHERE PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
            cdsssfm = cdsssfm & " and DEL_FLAG='N' AND UCC_LIVE='Y' "

            ' Pattern repeated before every send. In action type "E" a fresh Rnd value is stored
            ' in tx.RandomInteger and appended after " and '", so a value such as 0.25 adds " and
            ' '0.25". The plain text is logged, replaced by the result of EncryptSql with key "1",
            ' and that result is logged too. tx.RandomInteger therefore holds the last generated
            ' value when the method returns.
            If tx.ActionType = "E" Then
                tx.RandomInteger = CStr(Rnd())
                cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
            End If

            ' loValidate.GetRecord returns text; any non-empty result counts as the PAN being
            ' present.
            Dim lcIcclPanCheck As String = loValidate.GetRecord(cdsssfm, tx.ActionType) ' PAN present in ICCL table

            ' If the PAN is present in ICCL (Valid) then return
            If lcIcclPanCheck <> "" Then
                Checkpaninld = True
                Exit Function
            End If

            ' Client categories 05 and SI skip the client_detcdsl checks entirely.
            If tx.UccClientForm.lcuccclientcategory = "05" Or tx.UccClientForm.lcuccclientcategory = "SI" Then
                Checkpaninld = True
                Exit Function
            End If

            ' lcInst is set for holder types JT3, HOL, BEN and the other literals listed; any
            ' other holder type leaves it False.
            If tx.ClientDetails(16) = "" Or tx.ClientDetails(16) = "JT3" Or tx.ClientDetails(16) = "HOL" Or tx.ClientDetails(16) = "" Or tx.ClientDetails(16) = "" Or tx.ClientDetails(16) = "BEN" Then lcInst = True

            ' Only account types 1, 3, 5 and 7 are checked. Any other value falls through to the
            ' end and returns True.
            If lnAccounttype = 1 Or lnAccounttype = 3 Or lnAccounttype = 5 Or lnAccounttype = 7 Then

                ' First stage, run only while the dummy-record box is unchecked. A checked box
                ' goes straight to the second stage, which also runs after this stage when it ends
                ' without exiting.
                If tx.UccClientForm.loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Unchecked Then

                    ' A non-blank firm leads to firm-based lookups. A blank firm, in the Else
                    ' branch, uses client-code lookups.
                    If lcfirm.Trim <> "" Then
                        ' When the holder status is "Y", the first query looks for any
                        ' client_detcdsl row with the PAN, whatever the firm.
                        If tx.lcHolStatus = "Y" Then
                            cdsssfm = ""
                            ' SEQ_NO is a constant -1 column; only CLIENT_CD and PAN are read from
                            ' the result.
                            cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO',CLI_TYPE,-1 'SEQ_NO'  from client_detcdsl"
                            cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"

                            If tx.ActionType = "E" Then
                                tx.RandomInteger = CStr(Rnd())
                                cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                            End If

                            ' Direct lookup against the first configured database name. A Nothing
                            ' result or zero rows lets the code go on to build the second query.
                            dt = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                            If Not (dt Is Nothing) Then
                                If dt.Rows.Count > 0 Then
                                    cdsssfm = "" : cdsssfm = ""
                                    Dim pcde_inval As String = ""
                                    Dim pan_inval As String = ""
                                    ' Builds comma-terminated lists for the message. Two rows C1
                                    ' and C2 with PAN P give "P,P," and "C1,C2,".
                                    For i = 0 To dt.Rows.Count - 1
                                        pcde_inval = pcde_inval + dt.Rows(i)("CLIENT_CD").ToString & ","
                                        pan_inval = pan_inval + dt.Rows(i)("PAN").ToString & ","
                                    Next
                                    XtraMessageBox.Show("Panno -" & pan_inval & " already exists for " & pcde_inval & ".Please Modify Bank Details Clientwise.", "CDSL")
                                    ' Any existing row with this PAN blocks it on this path.
                                    Checkpaninld = False
                                    Exit Function
                                End If
                            End If

                            ' Chooses the second query, which is only built here and sent by the
                            ' shared block after these branches. Derived table B takes
                            ' client_detcdsl rows whose trimmed DP_ID is not 'D' and whose PAN is
                            ' not 'FXXXX'. The join keeps entries that share a SEBI_REG_NO with
                            ' this PAN but carry a different PAN.
                            If tx.lcBenStatus = "BEN" Or tx.lcBenStatus.Trim = "" Then
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & " (select PAN,CLIENT_CD,CLI_TYPE,SEBI_REG_NO from client_detcdsl WHERE TRIM(DP_ID)<>'D' AND PAN<>'FXXXX' GROUP BY PAN,CLI_TYPE,CLIENT_CD,SEBI_REG_NO ) B WHERE "
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                            ElseIf tx.lcBenStatus = "Y" And tx.UccClientForm.lcuccclientcategory.ToString.Trim <> "" Then
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & "" & Replace(tx.UccClientForm.lcuccclientcategory, "'", "''") & "'"
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                            End If
                        Else
                            ' Holder status other than "Y" with a firm: only rows for the same PAN
                            ' under this firm count as a clash.
                            cdsssfm = ""
                            cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO',CLI_TYPE,FIRM,-1 'SEQ_NO'  from client_detcdsl"
                            cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                            ' The column is upper-cased while lcfirm is sent exactly as passed.
                            cdsssfm = cdsssfm & " and upper(firm)='" & Replace(lcfirm, "'", "''") & "'"

                            If tx.ActionType = "E" Then
                                tx.RandomInteger = CStr(Rnd())
                                cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                            End If

                            dt = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                            If Not (dt Is Nothing) Then
                                If dt.Rows.Count > 0 Then
                                    cdsssfm = "" : cdsssfm = ""
                                    Dim pcde_inval As String = ""
                                    Dim pan_inval As String = ""
                                    ' Only PANs are collected here, and the message names lcfirm
                                    ' instead of client codes.
                                    For i = 0 To dt.Rows.Count - 1
                                        pan_inval = pan_inval + dt.Rows(i)("PAN").ToString & ","
                                    Next
                                    Dim dlbl3 As DialogResult = XtraMessageBox.Show("Panno -" & pan_inval & " already exists for " & lcfirm & ".Please Modify Bank Details Clientwise.", "CDSL")
                                    Checkpaninld = False
                                    Exit Function
                                End If
                            End If
                            ' Cleared so that, when lcBenStatus is neither "BEN" nor "Y" with a
                            ' category, no second query runs: dt becomes Nothing and the result is
                            ' True.
                            cdsssfm = ""
                            ' Unlike the holder-status branch above, a blank ben status does not
                            ' qualify here. The firm value is appended after the optional text as
                            ' well.
                            If tx.lcBenStatus = "BEN" Then
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & " (select PAN,CLIENT_CD,CLI_TYPE,SEBI_REG_NO from client_detcdsl WHERE TRIM(DP_ID)<>'D' AND PAN<>'FXXXX' GROUP BY PAN,CLI_TYPE,CLIENT_CD,SEBI_REG_NO ) B WHERE "
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                                cdsssfm = cdsssfm & "" & Replace(lcfirm, "'", "''") & "'"
                            ElseIf tx.lcBenStatus = "Y" And tx.UccClientForm.lcuccclientcategory <> "" Then
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & "" & Replace(tx.UccClientForm.lcuccclientcategory, "'", "''") & "'"
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & "" & Replace(lcfirm, "'", "''") & "'"
                            End If
                        End If
                    Else
                        ' No firm: any client_detcdsl row with this PAN is a clash, reported with
                        ' its client codes.
                        cdsssfm = ""
                        cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO',CLI_TYPE,-1 'SEQ_NO'  from client_detcdsl"
                        cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"

                        If tx.ActionType = "E" Then
                            tx.RandomInteger = CStr(Rnd())
                            cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                            CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                            cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                            CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                        End If

                        ' Same direct lookup as in the firm branches. A table with rows shows the
                        ' clash and returns False; otherwise the second query is chosen next.
                        dt = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                        If Not (dt Is Nothing) Then
                            If dt.Rows.Count > 0 Then
                                cdsssfm = ""
                                Dim pcde_inval As String = ""
                                Dim pan_inval As String = ""
                                For i = 0 To dt.Rows.Count - 1
                                    pcde_inval = pcde_inval + dt.Rows(i)("CLIENT_CD").ToString & ","
                                    pan_inval = pan_inval + dt.Rows(i)("PAN").ToString & ","
                                Next
                                Dim dlbl3 As DialogResult = XtraMessageBox.Show("Panno -" & pan_inval & " already exists for " & pcde_inval & ".Please Modify Bank Details Clientwise.", "CDSL")
                                Checkpaninld = False
                                Exit Function
                            End If
                        End If

                        ' The second query depends on the holder status first and then on the ben
                        ' status.
                        If tx.lcHolStatus = "Y" Then
                            ' A blank ben status is compared untrimmed here, unlike the Trim test
                            ' in the firm branch.
                            If tx.lcBenStatus = "BEN" Or tx.lcBenStatus = "" Then
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & " (select PAN,CLIENT_CD,CLI_TYPE,SEBI_REG_NO from client_detcdsl WHERE TRIM(DP_ID)<>'D' AND PAN<>'FXXXX' GROUP BY PAN,CLI_TYPE,CLIENT_CD,SEBI_REG_NO ) B WHERE "
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                            Else
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & "" & Replace(tx.UccClientForm.lcuccclientcategory, "'", "''") & "'"
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                            End If
                        Else
                            ' Cleared so that only holder type JT3 builds a second query. Any
                            ' other type leaves it empty, which makes dt Nothing and the result
                            ' True.
                            cdsssfm = ""
                            If tx.ClientDetails(16) = "JT3" Then
                                ' Drops the table from the direct lookup; the shared block below
                                ' sets dt again.
                                dt = Nothing
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & " (select PAN,CLIENT_CD,CLI_TYPE,SEBI_REG_NO from client_detcdsl WHERE TRIM(DP_ID)<>'D' AND PAN<>'FXXXX' GROUP BY PAN,CLI_TYPE,CLIENT_CD,SEBI_REG_NO ) B WHERE "
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                If Not lcInst Then
                                    cdsssfm = cdsssfm & ""
                                Else
                                    cdsssfm = cdsssfm & ""
                                End If
                            End If
                        End If
                    End If

                    ' Shared sender for whichever query the branches above left in cdsssfm. An
                    ' empty text means no lookup, and dt = Nothing leads to a True result.
                    If cdsssfm <> "" Then
                        If cdsssfm.IndexOf("") > 0 Then cdsssfm = cdsssfm & "" & Replace(tx.UccClientForm.lcuccclientcode, "'", "''") & "'"

                        If tx.ActionType = "E" Then
                            tx.RandomInteger = CStr(Rnd())
                            cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                            CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                            cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                            CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                        End If

                        dt = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                    Else
                        dt = Nothing
                    End If

                    ' Rows from the second query mean the PAN clashes. Holder rows for the PAN
                    ' then decide whether to report it now or to judge by holder type.
                    If Not (dt Is Nothing) Then
                        If dt.Rows.Count > 0 Then
                            Dim rm As String = ""
                            Dim cdsssfm_1 As String = ""
                            Dim dt_sh As System.Data.DataTable
                            Dim rm_1 As String = ""
                            cdsssfm = ""
                            ' Looks up holder ('HOL') rows carrying the same PAN, whatever the
                            ' firm.
                            cdsssfm = cdsssfm & " select distinct pan,CLIENT_CD,CLI_TYPE,acc_stat"
                            cdsssfm = cdsssfm & " from client_detcdsl"
                            cdsssfm = cdsssfm & " where cli_type='HOL'"
                            cdsssfm = cdsssfm & " and pan='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"

                            If tx.ActionType = "E" Then
                                tx.RandomInteger = CStr(Rnd())
                                cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                            End If

                            ' dt_sh is used without a Nothing check, so a failed lookup ends in
                            ' the Catch.
                            dt_sh = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)

                            ' With holder rows, the code lists are built but no message is shown,
                            ' and the holder-type checks below decide. Without holder rows, the
                            ' codes from the second query are shown and False is returned.
                            If dt_sh.Rows.Count > 0 Then
                                For i = 0 To dt_sh.Rows.Count - 1
                                    If lcfirm.Trim <> "" Then
                                        rm = rm + dt_sh.Rows(i)("CLIENT_CD").ToString + ","
                                        ' rm_1 ends with a comma after the first row, so it rarely
                                        ' equals a single code. Codes C1, C1 give "C1,C1," in both
                                        ' rm and rm_1, and the firm test only changes the order of
                                        ' the two appends.
                                        If rm_1 <> dt_sh.Rows(i)("CLIENT_CD").ToString Then
                                            rm_1 = rm_1 + dt_sh.Rows(i)("CLIENT_CD").ToString + ","
                                        End If
                                    Else
                                        If rm_1 <> dt_sh.Rows(i)("CLIENT_CD").ToString Then
                                            rm_1 = rm_1 + dt_sh.Rows(i)("CLIENT_CD").ToString + ","
                                        End If
                                        rm = rm + dt_sh.Rows(i)("CLIENT_CD").ToString + ","
                                    End If
                                Next
                            Else
                                For i = 0 To dt.Rows.Count - 1
                                    If lcfirm.Trim <> "" Then
                                        rm = rm + dt.Rows(i)("CLIENT_CD").ToString + ","
                                        If rm_1 <> dt.Rows(i)("CLIENT_CD").ToString Then
                                            rm_1 = rm_1 + dt.Rows(i)("CLIENT_CD").ToString + ","
                                        End If
                                    Else
                                        If rm_1 <> dt.Rows(i)("CLIENT_CD").ToString Then
                                            rm_1 = rm_1 + dt.Rows(i)("CLIENT_CD").ToString + ","
                                        End If
                                        rm = rm + dt.Rows(i)("CLIENT_CD").ToString + ","
                                    End If
                                Next
                                ' Both lists appear in one message, the first after "Client Code -
                                ' " and the second after "Will do for You.".
                                DevExpress.XtraEditors.XtraMessageBox.Show("PAN entered has already been mapped with Client Code. You can add the details in the already existing code instead of creating new one by means of a Modify Form." & vbNewLine & "Client Code - " + rm + " Will do for You." + rm_1, "CDSL")
                                Checkpaninld = False
                                Exit Function
                            End If

                            ' Holder type HOL: with firm F1 and lcfirmnumber F2 the PAN is
                            ' accepted. With equal firms (ignoring case) or a blank firm it is
                            ' rejected.
                            If tx.ClientDetails(16) = "HOL" Then
                                If lcfirm.Trim <> "" Then
                                    If lcfirm <> lcfirmnumber Then
                                        Checkpaninld = True
                                        Exit Function
                                    End If
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                Checkpaninld = False
                                Exit Function
                            End If

                            ' Holder type JT2: a further clsValidate lookup decides, and an empty
                            ' GetRecord result rejects the PAN.
                            If tx.ClientDetails(16) = "JT2" Then
                                Dim lcUC As New clsValidate
                                Dim lcMessage As String = ""
                                cdsssfm = ""
                                cdsssfm = cdsssfm & " select DISTINCT A.PAN 'PAN',B.PAN 'PAN_LD',B.CLIENT_CD from CLIENT_MASTCDSL A, "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & " A.PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & " AND A.SEBI_REG_NO=B.SEBI_REG_NO "
                                cdsssfm = cdsssfm & " AND A.PAN<>B.PAN "
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""

                                If tx.ActionType = "E" Then
                                    tx.RandomInteger = CStr(Rnd())
                                    cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                    CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                    cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                    CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                                End If

                                ' A non-empty result means a match was found and the PAN is
                                ' accepted.
                                lcMessage = lcUC.GetRecord(cdsssfm, tx.ActionType)
                                If lcMessage = "" Then
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                Checkpaninld = True
                                Exit Function
                            End If

                            ' Holder type JT3 is rejected when either the holder or the ben status
                            ' is "Y", and accepted otherwise.
                            If tx.ClientDetails(16) = "JT3" Then
                                If tx.lcHolStatus = "Y" Or tx.lcBenStatus = "Y" Then
                                    Checkpaninld = False
                                    Exit Function
                                End If
                                Checkpaninld = True
                                Exit Function
                            End If
                            ' Every other holder type is rejected once both the second query and
                            ' the holder lookup have matched.
                            Checkpaninld = False
                            Exit Function
                        End If
                    Else
                        ' No second query was sent (dt is Nothing), so the PAN is accepted. A
                        ' table with zero rows leaves the result unchanged and continues as well.
                        Checkpaninld = True
                    End If
                End If

                ' Second stage. It is reached with the dummy-record box checked, or when the first
                ' stage ended without exiting. Each branch below looks up other client_detcdsl
                ' rows with this PAN and excludes the current code in lccsdlcde.
                If tx.lcBenStatus = "BEN" Then
                    If tx.lcHolStatus = "Y" Then
                        cdsssfm = ""
                        cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO'"
                        cdsssfm = cdsssfm & ",-1 'SEQ_NO',CLI_TYPE"
                        cdsssfm = cdsssfm & "  from client_detcdsl"
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                        ' Only the column side is trimmed, so lccsdlcde must already be free of
                        ' padding to exclude the current client.
                        cdsssfm = cdsssfm & " and TRIM(CLIENT_CD)<>'" & Replace(lccsdlcde, "'", "''") & "'"
                        If Not lcInst Then
                            ' For non-institutional holder types, only client codes equal to
                            ' BEN0000001 or containing PM are counted.
                            cdsssfm = cdsssfm & " and (CLIENT_CD ='BEN0000001' or CLIENT_CD like '%PM%')"
                        Else
                            cdsssfm = cdsssfm & ""
                        End If
                    Else
                        cdsssfm = ""
                        cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO'"
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & "  from client_detcdsl"
                        cdsssfm = cdsssfm & ""
                        If Not lcInst Then
                            cdsssfm = cdsssfm & " and (CLIENT_CD ='BEN0000001' or CLIENT_CD like '%PM%')"
                        Else
                            cdsssfm = cdsssfm & ""
                        End If
                        ' The firm is appended only when the ben status is "BEN" and the holder
                        ' status is not "Y".
                        cdsssfm = cdsssfm & "" & Replace(lcfirm, "'", "''") & "'"
                        cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                        cdsssfm = cdsssfm & " and trim(client_cd)<>'" & Replace(lccsdlcde, "'", "''") & "'"
                        ' JT3 with a blank firm replaces the query just built with one that leaves
                        ' out the firm.
                        If tx.ClientDetails(16) = "JT3" And lcfirm.Trim = "" Then
                            cdsssfm = ""
                            cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO'"
                            cdsssfm = cdsssfm & ""
                            cdsssfm = cdsssfm & "  from client_detcdsl"
                            cdsssfm = cdsssfm & ""
                            If Not lcInst Then
                                cdsssfm = cdsssfm & " and (CLIENT_CD ='BEN0000001' or CLIENT_CD like '%PM%')"
                            Else
                                cdsssfm = cdsssfm & ""
                            End If
                            cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                            cdsssfm = cdsssfm & " and trim(client_cd)<>'" & Replace(lccsdlcde, "'", "''") & "'"
                        End If
                    End If
                Else
                    ' Other ben statuses add the client category to the query, in both the
                    ' holder-status branch and its Else.
                    If tx.lcHolStatus = "Y" Then
                        cdsssfm = ""
                        cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO'"
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & "  from client_detcdsl"
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                        cdsssfm = cdsssfm & " and TRIM(CLIENT_CD)<>'" & Replace(lccsdlcde, "'", "''") & "'"
                        cdsssfm = cdsssfm & "" & Replace(tx.UccClientForm.lcuccclientcategory, "'", "''") & "'"
                        If Not lcInst Then
                            cdsssfm = cdsssfm & " and (CLIENT_CD ='BEN0000001' or CLIENT_CD like '%PM%')"
                        Else
                            cdsssfm = cdsssfm & ""
                        End If
                    Else
                        cdsssfm = ""
                        cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO'"
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & "  from client_detcdsl"
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & ""
                        cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                        cdsssfm = cdsssfm & " and trim(client_cd)<>'" & Replace(lccsdlcde, "'", "''") & "'"
                        cdsssfm = cdsssfm & "" & Replace(tx.UccClientForm.lcuccclientcategory, "'", "''") & "'"
                        cdsssfm = cdsssfm & ""
                        If Not lcInst Then
                            cdsssfm = cdsssfm & " and (CLIENT_CD ='BEN0000001' or CLIENT_CD like '%PM%')"
                        Else
                            cdsssfm = cdsssfm & ""
                        End If
                    End If
                End If

                ' Every branch above assigns a query, so this shared sender runs for each path
                ' that reaches it.
                If cdsssfm <> "" Then
                    If tx.ActionType = "E" Then
                        tx.RandomInteger = CStr(Rnd())
                        cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                        CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                        cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                        CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                    End If

                    ' Result of the second-stage lookup. A Nothing table skips everything below
                    ' and returns the current result.
                    dt = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                Else
                    dt = Nothing
                End If

                If Not (dt Is Nothing) Then
                    ' Other clients found with this PAN: the holder ('HOL') rows for the PAN
                    ' decide the message. Zero rows take the Else branch, which checks lccldstyp
                    ' instead.
                    If dt.Rows.Count > 0 Then
                        Dim lcmSg As String = ""
                        Dim lckrdcltcde As String = ""
                        cdsssfm = ""
                        cdsssfm = cdsssfm & " select distinct pan,CLIENT_CD,CLI_TYPE,acc_stat"
                        cdsssfm = cdsssfm & " from client_detcdsl"
                        cdsssfm = cdsssfm & " where cli_type='HOL'"
                        cdsssfm = cdsssfm & " and pan='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"

                        If tx.ActionType = "E" Then
                            tx.RandomInteger = CStr(Rnd())
                            cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                            CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                            cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                            CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                        End If

                        ' dtsh is used without a Nothing check, so a failed lookup ends in the
                        ' Catch.
                        Dim dtsh As System.Data.DataTable = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                        If (dtsh.Rows.Count > 0) Then
                            ' A BEN holder whose category is neither "C" nor blank only gets the
                            ' Bank Master message. The exit does not assign, so the result stays
                            ' True.
                            If (tx.UccClientForm.lcuccclientcategory <> "C" And tx.UccClientForm.lcuccclientcategory <> "") And tx.ClientDetails(16) = "BEN" Then
                                Dim dlbl1 As DialogResult = XtraMessageBox.Show("PAN Number is already present in Bank Master for primary holder Cd kindly check in Bank Master for modifications of details.", "CDSL")
                                Exit Function
                            End If
                            ' Lists each holder code once. IndexOf is a substring test, so C1 is
                            ' skipped when "C12," is already in the list. The message is
                            ' informational, and the checks below still run.
                            If (lcfirmnumber = "" And tx.ClientDetails(16) = "BEN") Then
                                For i = 0 To dtsh.Rows.Count - 1
                                    If (lckrdcltcde.IndexOf(dtsh.Rows(i)("client_cd").ToString()) < 0) Then
                                        lckrdcltcde += dtsh.Rows(i)("client_cd").ToString() + ","
                                    End If
                                Next
                                Dim dlbl2 As DialogResult = XtraMessageBox.Show("PAN Number is already present in the existing Joint client code - " & lckrdcltcde, "CDSL")
                            End If
                            ' Any holder type other than BEN is rejected when holder rows share
                            ' the PAN.
                            If tx.ClientDetails(16) <> "BEN" Then
                                Dim dlbl3 As DialogResult = XtraMessageBox.Show("Sorry! CDSL Account can not be modified.", "CDSL")
                                Checkpaninld = False
                                Exit Function
                            End If
                        Else
                            ' No holder rows: for any category other than "C", the PAN is
                            ' rejected, and the message lists the clashing codes followed by their
                            ' names. Category "C" falls through to the holder-type checks.
                            If tx.UccClientForm.lcuccclientcategory <> "C" Then
                                For i = 0 To dt.Rows.Count - 1
                                    lcmSg = lcmSg + dt.Rows(i)("CLIENT_CD").ToString() + ","
                                    If lckrdcltcde.IndexOf(dt.Rows(i)("CLIENT_NAME").ToString()) < 0 Then
                                        lckrdcltcde = lckrdcltcde + dt.Rows(i)("CLIENT_NAME").ToString() + ","
                                    End If
                                Next
                                Dim dlbl4 As DialogResult = XtraMessageBox.Show("Cannot modify this client code. Please add the details in the already existing code instead of creating new one by means of a Modify Form." & vbNewLine & "Client Code - " + lcmSg + " Will do for You." + lckrdcltcde, "CDSL")
                                Checkpaninld = False
                                Exit Function
                            End If
                        End If

                        ' JT3 passes only when both statuses are "BEN". The explicit True repeats
                        ' the current result, and any other type that is not JT2 keeps it.
                        If tx.ClientDetails(16) = "JT3" And tx.lcHolStatus = "BEN" And tx.lcBenStatus = "BEN" Then
                            Checkpaninld = True
                        ElseIf tx.ClientDetails(16) = "JT2" Then
                            Dim lcvservice As New clsValidate
                            Dim lcsebi_reg_st As String = ""
                            cdsssfm = ""
                            cdsssfm = cdsssfm & " select CLIENT_CD,TRIM(CLIENT_NAME) 'CLIENT_NAME',PAN 'PAN',SEBI_REG_NO 'SEBI_NO'"
                            cdsssfm = cdsssfm & ""
                            cdsssfm = cdsssfm & "  from client_detcdsl"
                            cdsssfm = cdsssfm & ""
                            cdsssfm = cdsssfm & ""
                            cdsssfm = cdsssfm & " where PAN='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                            cdsssfm = cdsssfm & " and trim(client_cd)<>'" & Replace(lccsdlcde, "'", "''") & "'"
                            cdsssfm = cdsssfm & ""
                            cdsssfm = cdsssfm & ""
                            cdsssfm = cdsssfm & ""

                            If tx.ActionType = "E" Then
                                tx.RandomInteger = CStr(Rnd())
                                cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                            End If

                            ' An empty result rejects the PAN; any text accepts it.
                            lcsebi_reg_st = lcvservice.GetRecord(cdsssfm, tx.ActionType)
                            If lcsebi_reg_st = "" Then
                                Checkpaninld = False
                                Exit Function
                            End If
                            Checkpaninld = True
                            Exit Function
                        End If
                    Else
                        ' Zero rows from the second-stage query with lccldstyp "MIN": a holder-row
                        ' lookup may still show an informational message but does not change the
                        ' result.
                        If lccldstyp = "MIN" Then
                            Dim lclst As String = ""
                            Dim lckrdcltcde As String = ""
                            cdsssfm = ""
                            cdsssfm = cdsssfm & " select distinct pan,CLIENT_CD,CLI_TYPE,acc_stat"
                            cdsssfm = cdsssfm & " from client_detcdsl"
                            cdsssfm = cdsssfm & " where cli_type='HOL'"
                            cdsssfm = cdsssfm & " and pan='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"

                            If tx.ActionType = "E" Then
                                tx.RandomInteger = CStr(Rnd())
                                cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                            End If

                            Dim dtsh As System.Data.DataTable = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)

                            ' A joint-code message is shown only for a BEN holder with a blank
                            ' lcfirmnumber, and nothing is returned from here.
                            If (dtsh.Rows.Count > 0) Then
                                If (lcfirmnumber = "" And tx.ClientDetails(16) = "BEN") Then
                                    For i = 0 To dtsh.Rows.Count - 1
                                        If (lckrdcltcde.IndexOf(dtsh.Rows(i)("client_cd").ToString()) < 0) Then
                                            lckrdcltcde += dtsh.Rows(i)("client_cd").ToString() + ","
                                        End If
                                    Next
                                    Dim dlbl4 As DialogResult = XtraMessageBox.Show("PAN Number is already present in the existing Joint client code - " + lckrdcltcde, "CDSL")
                                End If
                            Else
                                If tx.UccClientForm.lcuccclientcategory <> "C" And tx.ClientDetails(16) = "BEN" And lccldstyp = "" Then
                                    For i = 0 To dt.Rows.Count - 1
                                        lclst = lclst + dt.Rows(i)("CLIENT_CD").ToString() + ","
                                        If lckrdcltcde.IndexOf(dt.Rows(i)("CLIENT_NAME").ToString()) < 0 Then
                                            lckrdcltcde = lckrdcltcde + dt.Rows(i)("CLIENT_NAME").ToString() + ","
                                        End If
                                    Next
                                    Checkpaninld = False
                                End If
                            End If
                        ElseIf lccldstyp = "" And tx.LDType <> "" Then
                            Dim lcPanMod As String = ""
                            Dim lcPanUpd2 As String = ""
                            ' Skipped only for a BEN holder in category "C"; every other
                            ' combination runs the lookup.
                            If tx.ClientDetails(16) <> "BEN" Or tx.UccClientForm.lcuccclientcategory <> "C" Then
                                cdsssfm = ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & ""
                                cdsssfm = cdsssfm & " and pan='" & Replace(tx.UccClientForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim, "'", "''") & "'"
                                cdsssfm = cdsssfm & ""

                                If tx.ActionType = "E" Then
                                    tx.RandomInteger = CStr(Rnd())
                                    cdsssfm = cdsssfm & " and '" & tx.RandomInteger
                                    CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query : " & cdsssfm)
                                    cdsssfm = CCMService.Common.CommonCryptoEngine.EncryptSql(cdsssfm, "1")
                                    CCMService.Common.Logger.WriteLog(LogCategory.INFO, "SQL Query Encrypted : " & cdsssfm)
                                End If

                                ' dtmob is used without a Nothing check, so a failed lookup ends
                                ' in the Catch.
                                Dim dtmob As System.Data.DataTable = DataHelper.GetData(cdsssfm, tx.ConnString, tx.DbProvider, tx.DbNames(0), lcPanUpd, tx.ActionType)
                                ' Any row found rejects the PAN with the "can not be modified"
                                ' message.
                                If dtmob.Rows.Count > 0 Then
                                    Dim dlbl4 As DialogResult = XtraMessageBox.Show("Sorry! CDSL Account can not be modifided.", "CDSL")
                                    Checkpaninld = False
                                    Exit Function
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Exceptions go to formError. The function then returns whatever result was assigned
            ' before the failure, which is True unless a path had already set False without
            ' exiting.
            formError(ex, Nothing)
        End Try

    End Function

End Class
