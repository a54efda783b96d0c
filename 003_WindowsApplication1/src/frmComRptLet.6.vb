' Builds letters for each row of dsclData. A system parameter is read first to choose which
' narration source is preferred. Each row is then turned into a lookup key: the demat code plus
' its sequence number for the three modification menus, or the client code otherwise. That key
' goes to the clsletter method matching mnMenuIndex, and any rows it returns go to
' CreatePdfLetter. The shared fields psTemplateLetter, clslet and the gsPro progress values are
' written along the way, and errors end up in gsErrMessage.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Contracts

Imports System.Data
Imports DevExpress.XtraReports
Imports DevExpress.Design
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Data.OleDb
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.Utils

Partial Public Class frmComRptLet

    ''' <summary>
    ''' Returns nothing. Its work is done through CreatePdfLetter calls and shared fields. Rows are
    ''' handled in dsclData order, so a failure part way leaves the letters for earlier rows already
    ''' created.
    ''' </summary>
    Private Sub prcModifyForLetter()
        'Create Letter
        Dim sDocPath As String = ""
        Dim arrLetData As New ArrayList
        Dim dsModLet As New DataSet
        Dim dtModLet As New DataTable
        Dim sErr As String = ""
        Dim sQuery As String = ""
        Dim sLetter As String = ""
        Dim sModLetConsolidate As String = ""

        Try
            Dim sCliLetCon As String = String.Empty
            Dim sCliCode As String = String.Empty
            Dim sNarration As String = String.Empty
            Dim iIndex As Integer = 0
            Dim strDematcode As String = String.Empty
            Dim iDematSeq As Integer = 0

            sQuery = "" : sQuery &= "select * from SYSTEM_PARA_MASTER where PARA_REF_NO = ''"
            ' For this company code, the query is extended and passed through
            ' CommonCryptoEngine.EncryptSql before it runs. Both the plain and the encrypted forms
            ' are logged.
            If gsCompCode = "QUARIZA" Then
                'For testing 
                gsTransactionId = Rnd()
                sQuery &= " and EXTERNAL_USER_ID =  '" & gsTransactionId
                Logger.WriteLog(LogCategory.Info, "External User Id " & sQuery)
                sQuery = CommonCryptoEngine.EncryptSql(sQuery, "1")
                Logger.WriteLog(LogCategory.Info, "Encrypted Query " & sQuery)
            End If
            dtModLet = mdlModule.GetDatatableCRM(sQuery, gsDBCon, gsRPTDBConString, CRMINTDBConString(0), sErr, gsCompCode)
            If (Not dtModLet Is Nothing) Then
                If dtModLet.Rows.Count > 0 Then
                    sLetter = IIf(IsDBNull(dtModLet.Rows(0)("PARA_VL_CHAR")), "All", Trim(dtModLet.Rows(0)("PARA_VL_CHAR").ToString()))
                End If
            End If
            ' Cleared so the parameter table is not mistaken for letter data when the variable is
            ' reused inside the loop.
            dtModLet = Nothing

            While dsclData.Rows.Count <> 0
                ' Reset per row so a narration or template from the previous client cannot carry
                ' into this letter.
                psTemplateLetter = String.Empty
                sNarration = String.Empty
                sCliLetCon = String.Empty

                ' CInt throws on a non-numeric sequence value. The catch block then stops all
                ' remaining rows.
                Select Case mnMenuIndex
                    Case ModMenuIndex.DalvezoPCR_ModifyLet, ModMenuIndex.DalvezoDP_ModifyLet, ModMenuIndex.Stock_ClmastModifyLet
                        strDematcode = dsclData.Rows(iIndex)("").ToString.Trim
                        iDematSeq = CInt(dsclData.Rows(iIndex)("").ToString.Trim)
                    Case Else
                        sCliCode = dsclData.Rows(iIndex)("").ToString.Trim
                End Select

                ' Narration is only looked up when a specific letter source is configured.
                If sLetter = "" Or sLetter = "ALL" Then
                    sNarration = ""
                Else
                    sQuery = "" : sQuery &= mdlSQLQuery.Siconnect.gs3Letter_Get_Query.Common_Letter_Common
                    ' Single quotes in the client code are doubled so the value stays inside the
                    ' SQL string literal.
                    sQuery &= "and l.clicod = '" & Trim(dsclData.Rows(iIndex)("Clicod")).Replace("'", "''") & "'"

                    If gsCompCode = "QUARIZA" Then
                        gsTransactionId = Rnd()
                        sQuery &= " and EXTERNAL_USER_ID =  '" & gsTransactionId
                        Logger.WriteLog(LogCategory.Info, "External User Id " & sQuery)
                        sQuery = CommonCryptoEngine.EncryptSql(sQuery, "1")
                        Logger.WriteLog(LogCategory.Info, "Encrypted Query " & sQuery)
                    End If

                    dtModLet = mdlModule.GetDatatableCRM(sQuery, gsDBCon, gsRPTDBConString, CRMINTDBConString(0), sErr, gsCompCode)

                    If (Not dtModLet Is Nothing) Then
                        If dtModLet.Rows.Count > 0 Then
                            ' Each branch tries the configured column first, then falls back to
                            ' the other two in a fixed order. psTemplateLetter records the column
                            ' whose value was finally taken. For example, if the setting is
                            ' Common_Letter_Client, NARRATTION is blank and NARRATION holds text,
                            ' that text is used and the template becomes Common_Letter_Common.
                            ' When all three columns are blank, the narration stays empty but the
                            ' template is still set to the last fallback tried. If sLetter matches
                            ' none of the three constants, psTemplateLetter stays empty.
                            If sLetter = Common_Letter_Common Then
                                sNarration = dtModLet.Rows(0)("NARRATION").ToString.Trim
                                psTemplateLetter = Common_Letter_Common
                                If sNarration = "" Then
                                    sNarration = dtModLet.Rows(0)("NARRATTION").ToString.Trim
                                    psTemplateLetter = Common_Letter_Client
                                End If
                                If sNarration = "" Then
                                    sNarration = dtModLet.Rows(0)("CORR_CLI_ADD_ONE").ToString.Trim
                                    psTemplateLetter = Common_Letter_CLI_Add
                                End If
                            ElseIf sLetter = Common_Letter_Client Then
                                sNarration = dtModLet.Rows(0)("NARRATTION").ToString.Trim
                                psTemplateLetter = Common_Letter_Client
                                If sNarration = "" Then
                                    sNarration = dtModLet.Rows(0)("NARRATION").ToString.Trim
                                    psTemplateLetter = Common_Letter_Common
                                End If
                                If sNarration = "" Then
                                    sNarration = dtModLet.Rows(0)("CORR_CLI_ADD_ONE").ToString.Trim
                                    psTemplateLetter = Common_Letter_CLI_Add
                                End If
                            ElseIf sLetter = Common_Letter_CLI_Add Then
                                sNarration = dtModLet.Rows(0)("CORR_CLI_ADD_ONE").ToString.Trim
                                psTemplateLetter = Common_Letter_CLI_Add
                                If sNarration = "" Then
                                    sNarration = dtModLet.Rows(0)("NARRATION").ToString.Trim
                                    psTemplateLetter = Common_Letter_Common
                                End If
                                If sNarration = "" Then
                                    sNarration = dtModLet.Rows(0)("NARRATTION").ToString.Trim
                                    psTemplateLetter = Common_Letter_Client
                                End If
                            End If
                        End If
                    End If
                End If

                ' Builds the selection key handed to clsletter. sModLetConsolidate is declared
                ' outside the loop and is only assigned for the three modification menus, the only
                ' calls that receive it.
                Select Case mnMenuIndex
                    Case ModMenuIndex.DalvezoPCR_ModifyLet, ModMenuIndex.DalvezoDP_ModifyLet, ModMenuIndex.Stock_ClmastModifyLet
                        sCliLetCon = "" & strDematcode & "" & iDematSeq
                        sModLetConsolidate = "" & strDematcode & "" & iDematSeq
                    Case Else
                        sCliLetCon = "" & sCliCode & ""
                End Select

                ' Every case creates a fresh clsletter and calls its method of the same name with
                ' the same fixed filter arguments and sCliLetCon. Methods returning a DataSet have
                ' their first table taken as dtModLet. The others return the DataTable directly.
                Select Case mnMenuIndex

                    Case ModMenuIndex.EvlaLia_Wellet
                        clslet = New clsletter
                        dsModLet = clslet.EvlaLia_Wellet("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                        dtModLet = dsModLet.Tables(0)
                    Case ModMenuIndex.Modification_Bank
                        clslet = New clsletter
                        dtModLet = clslet.Modification_Bank("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                    Case ModMenuIndex.Modification_Address
                        clslet = New clsletter
                        dtModLet = clslet.Modification_Address("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                    Case ModMenuIndex.RENRIZA_Letter
                        clslet = New clsletter
                        dtModLet = clslet.RENRIZA_Letter("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                    Case ModMenuIndex.LDClosure_Letter
                        clslet = New clsletter
                        dtModLet = clslet.LDClosure_Letter("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                    Case ModMenuIndex.DPClosure_Letter
                        clslet = New clsletter
                        dtModLet = clslet.DPClosure_Letter("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                    Case ModMenuIndex.LDSegment_Letter
                        clslet = New clsletter
                        dsModLet = clslet.LDSegment_Letter("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                        dtModLet = dsModLet.Tables(0)
                    Case ModMenuIndex.NSDLClosure_Letter
                        clslet = New clsletter
                        dtModLet = clslet.NSDLClosure_Letter("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0))
                    Case ModMenuIndex.DalvezoPCR_ModifyLet, ModMenuIndex.DalvezoDP_ModifyLet
                        clslet = New clsletter
                        dsModLet = clslet.DalvezoPCR_ModifyLet("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0), sModLetConsolidate)
                        dtModLet = dsModLet.Tables(0)
                    Case ModMenuIndex.Stock_ClmastModifyLet
                        clslet = New clsletter
                        dsModLet = clslet.Stock_ClmastModifyLet("All", pnMenuIndex, "All", LESendOutput.EditValue, ddpFromdate.Text, ddpTodate.Text, 1, Common_Constants.STR_CODE_LETCODE_ONLY, "All", "All", "All", "All", sCliLetCon, mdlmain.gsDBCon1, mdlmain.gsDBCon1, gsDBCon, gsRPTDBConString, CRMINTDBConString(0), sModLetConsolidate)
                        dtModLet = dsModLet.Tables(0)
                End Select

                ' A PDF is produced only when the letter query returned rows. For the modification
                ' menus, the identifier is sequence, then "~", then the demat code with ", ''"
                ' fragments removed. For example, sequence 2 and code "ABC" give "2~ABC".
                Select Case mnMenuIndex
                    Case ModMenuIndex.EvlaLia_Wellet, ModMenuIndex.LDSegment_Letter
                        If dtModLet.Rows.Count > 0 Then
                            CreatePdfLetter(sCliCode, sNarration, dsModLet, dtModLet)
                        End If
                    Case ModMenuIndex.DalvezoPCR_ModifyLet, ModMenuIndex.DalvezoDP_ModifyLet, ModMenuIndex.Stock_ClmastModifyLet
                        'For Morethan one letter type
                        If dtModLet.Rows.Count > 0 Then
                            CreatePdfLetter(iDematSeq & "~" & strDematcode.Replace(", ''", ""), sNarration, dsModLet, dtModLet)
                        End If
                End Select

                'Common Letter
                Select Case mnMenuIndex
                    ' The remaining menus return only a DataTable and are keyed by client code.
                    ' They pass dsModLet as it stands rather than a set tied to this row.
                    Case ModMenuIndex.Modification_Bank, ModMenuIndex.Modification_Address, ModMenuIndex.RENRIZA_Letter, ModMenuIndex.LDClosure_Letter, ModMenuIndex.DPClosure_Letter, ModMenuIndex.NSDLClosure_Letter
                        If dtModLet.Rows.Count > 0 Then
                            CreatePdfLetter(sCliCode, sNarration, dsModLet, dtModLet)
                        End If
                End Select
                ' gsProValue1 is kept one ahead of the next row index, which lets a progress
                ' display show the count of rows processed plus one.
                iIndex = iIndex + 1
                gsProValue1 = iIndex + 1
                If iIndex = dsclData.Rows.Count Then
                    Exit While
                End If
            End While

            ' After the loop, the progress maximum becomes the number of distinct EXTERNAL_USER_ID
            ' values in dsclData, using ToTable with distinct set to True. Both progress counters
            ' are then reset to zero.
            gsProMaxValue1 = dsclData.DefaultView.ToTable(True, "EXTERNAL_USER_ID").Rows.Count
            gsProValue1 = 0
            gsProValue2 = 0

        Catch ex As Exception
            ' Only the message is kept. The remaining rows are skipped, the progress values are
            ' not reset, and PDFs already created for earlier rows stay in place.
            gsErrMessage = ex.Message
        End Try
    End Sub

End Class
