' Option Compare Text makes every string comparison in this file case-insensitive, so the Excg
' codes and the "IF" flags match in any letter case. The form lists unverified clients in a grid.
' Clicking a row reads its Client_ID and BO_ID and calls show_sign once for each signature source
' that the selected account type includes. show_sign builds a query, encrypts it when the shared
' gIsEncrypt flag is 1, runs it through ClientMasterDAO.GetDataTable and binds the returned image
' column to a picture editor. The verify check box toggles the IsVerify and IsCheck cells and
' keeps the shared mncount counter and its label in step.
Option Compare Text
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.ZENSATROEntity
Imports System.Data.OleDb
Imports CCMService.Common
Imports DevExpress.XtraPrinting
Partial Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every call first clears the three pictures and then loads at most one of them, chosen by
    ''' Excg: "CD", "NS" or "PZ". "ZZ" and any other code leave only the cleared state. BOId filters
    ''' the CD and NS queries, mflgChkVerify sets the POA sequence number, and the global gCompanyId
    ''' sets the POA client filter.
    ''' </summary>
    Private Sub show_sign(ByRef AcctNo As String, ByVal BOId As Integer, ByRef Excg As String, Optional ByVal strHoldType As String = "1", Optional ByRef mstrBOID As String = "", Optional ByVal mflgChkVerify As Integer = 1, Optional ByVal HowCalled As String = "0000000")
        Dim strfunname As String = ""
        Dim ldtSignature As DataTable
        Dim msql As String = ""

        ' WinForms throws if a second Binding is added to the same EditValue property, so old
        ' bindings must be cleared before a new one is added. The CDSL bindings are cleared here,
        ' the NSDL ones inside the NS branch and the POA ones in the PZ branch.
        picCDSLBoSignature.DataBindings.Clear()
        picNSDLBoSignature.Image = Nothing
        ' The POA picture is kept on an NS call because the row-click handler loads PZ just before
        ' NS, and clearing it here would blank the POA image that was just loaded.
        If Excg <> "NS" Then pctPOASignature.Image = Nothing

        Select Case Excg
            Case "CD"
                If ClientMain.gBoSign = "IF" Then
                    msql = ""
                    ' nvl returns a single space when the column is null, so a holder row still
                    ' yields one value to bind.
                    msql = msql & " SELECT  nvl(DP_Sign_cop,' ') as ""Image"" "
                    msql = msql & " FROM  boa_Account_holders_holding "
                    msql = msql & " WHERE DP_ID = '" & BOId & "'"
                    ' Seq_No 1 with Hold_Type 1 limits the result to the first holder's row for
                    ' this DP_ID.
                    msql = msql & " AND SEq_No = '1' "
                    msql = msql & " AND Hold_Type = '1' "

                    ' A random number from Rnd is appended as a SQL line comment, so the text
                    ' differs on each call before it is encrypted. gVarHash is a shared global
                    ' that each call overwrites. The same gIsEncrypt flag is passed to
                    ' GetDataTable.
                    If gIsEncrypt = 1 Then
                        gVarHash = CStr(Rnd())
                        msql = msql & " --" & gVarHash
                        Logger.WriteLog(LogCategory.Trace, "Encryption CommonCryptoEngine.EncryptSql(msql) msql::" & msql)
                        msql = CommonCryptoEngine.EncryptSql(msql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Trace, "Decryption CommonCryptoEngine.DecryptSql(msql, gVarHash) msql::" & msql)

                    End If
                    ldtSignature = ClientMasterDAO.GetDataTable(msql, gDBHandler, gDBUser, gDBSchema(0), strfunname, gIsEncrypt)
                    ' A Nothing result leaves the picture in the empty state set at the top of the
                    ' method.
                    If Not ldtSignature Is Nothing Then
                        If ldtSignature.Rows.Count > 0 Then
                            ' The column is aliased "Image" but bound as "image". DataTable column
                            ' lookup ignores case, so the name resolves, and the picture shows the
                            ' value from the table's current, first row.
                            picCDSLBoSignature.DataBindings.Add(New Binding("EditValue", ldtSignature, "image"))
                        Else
                            picCDSLBoSignature.Image = Nothing
                        End If
                    End If
                End If
            Case "NS"
                If ClientMain.gNsdlBoSign = "IF" Then
                    ' The NSDL bindings are cleared only when the NSDL flag is "IF". Its Image is
                    ' set to Nothing at the top either way.
                    picNSDLBoSignature.DataBindings.Clear()
                    msql = ""
                    msql = msql & " SELECT  nvl(NSDL_Image,' ') as ""Image"" "
                    msql = msql & " FROM  boa_Account_holders_holding "
                    msql = msql & " WHERE DP_ID = '" & BOId & "'"
                    msql = msql & " AND SEq_No = '1' "
                    msql = msql & " AND Hold_Type = '1' "

                    If gIsEncrypt = 1 Then
                        gVarHash = CStr(Rnd())
                        msql = msql & " --" & gVarHash
                        Logger.WriteLog(LogCategory.Trace, "Encryption CommonCryptoEngine.EncryptSql(msql) msql::" & msql)
                        msql = CommonCryptoEngine.EncryptSql(msql, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Trace, "Decryption CommonCryptoEngine.DecryptSql(msql, gVarHash) msql::" & msql)

                    End If
                    ldtSignature = ClientMasterDAO.GetDataTable(msql, gDBHandler, gDBUser, gDBSchema(0), strfunname, gIsEncrypt)
                    If Not ldtSignature Is Nothing Then
                        If ldtSignature.Rows.Count > 0 Then
                            picNSDLBoSignature.DataBindings.Add(New Binding("EditValue", ldtSignature, "image"))
                        Else
                            picNSDLBoSignature.Image = Nothing
                        End If
                    End If
                End If
            Case "PZ"
                ' Unlike CD and NS, the POA branch runs without any "IF" flag check.
                pctPOASignature.DataBindings.Clear()
                msql = msql & ""
                msql = msql & " SELECT Poa_Image as ""Image"" "
                msql = msql & " from phip_ledger_poaHoldinG "
                ' mflgChkVerify defaults to 1, and every call shown here omits it, so these
                ' lookups use poa_seq_no '1'.
                msql = msql & "   where  poa_seq_no = '" & mflgChkVerify & "'"
                ' When either revoke field differs from a single space, their concatenation is
                ' compared with 0. Otherwise the count of POA master rows is compared with 0.
                msql = msql & "   AND ( Select case  when (Poa_RevokeSCBDP <> ' ' or POA_RevokingSCBDP <> ' ') "
                msql = msql & "   then Poa_RevokeSCBDP + POA_RevokingSCBDP "
                msql = msql & "   else (SELECT count(poa_no) FROM PHIP_LEDGER_POAMASTER) "
                msql = msql & "   end from dual) >0"
                ' The closing quote of this literal is appended on the next line.
                msql &= "   AND client_ID = '" & gCompanyId
                msql = msql & "'"

                If gIsEncrypt = 1 Then
                    gVarHash = CStr(Rnd())
                    msql = msql & " --" & gVarHash
                    Logger.WriteLog(LogCategory.Trace, "Encryption CommonCryptoEngine.EncryptSql(msql) msql::" & msql)
                    msql = CommonCryptoEngine.EncryptSql(msql, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Trace, "Decryption CommonCryptoEngine.DecryptSql(msql, gVarHash) msql::" & msql)

                End If
                ldtSignature = ClientMasterDAO.GetDataTable(msql, gDBHandler, gDBUser, gDBSchema(0), strfunname, gIsEncrypt)
                If Not ldtSignature Is Nothing Then
                    If ldtSignature.Rows.Count > 0 Then
                        pctPOASignature.DataBindings.Add(New Binding("EditValue", ldtSignature, "image"))
                    Else
                        pctPOASignature.Image = Nothing
                    End If
                End If
            Case "ZZ"

        End Select
    End Sub


    ''' <summary>
    ''' The cell values are read from the focused row. The order of calls matters: PZ runs before NS
    ''' so that the NS call's clearing step keeps the POA image.
    ''' </summary>
    Private Sub grVwUnVerifyClient_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwUnVerifyClient.RowCellClick
        Dim lClientID As String
        Dim lBoId As Integer
        lClientID = grVwUnVerifyClient.GetRowCellValue(grVwUnVerifyClient.FocusedRowHandle, "Client_ID")
        lBoId = grVwUnVerifyClient.GetRowCellValue(grVwUnVerifyClient.FocusedRowHandle, "BO_ID")

        ' These values follow the tab flags. Types 2 and 3 include CDSL, types 4 and 5 include
        ' NSDL, and types 6 and 7 include CDSL and NSDL. Type 1 loads no signatures.
        If leAcctType.EditValue = 2 Or leAcctType.EditValue = 3 Then
            show_sign(lClientID, lBoId, "CD", , , , "1000000")
            show_sign(lClientID, lBoId, "PZ", , , , "1000000")
        ElseIf leAcctType.EditValue = 4 Or leAcctType.EditValue = 5 Then
            show_sign(lClientID, lBoId, "PZ", , , , "1000000")
            show_sign(lClientID, lBoId, "NS", , , , "1000000")
        ElseIf leAcctType.EditValue = 6 Or leAcctType.EditValue = 7 Then
            show_sign(lClientID, lBoId, "CD", , , , "1000000")
            show_sign(lClientID, lBoId, "PZ", , , , "1000000")
            show_sign(lClientID, lBoId, "NS", , , , "1000000")
        End If
    End Sub

    Private Sub leAcctType_EditValueChanged()
        Dim lnAcctType As Integer
        ' ItemIndex is zero-based, so adding one gives the account type. For example, index 2
        ' gives type 3, which enables the back-office and CDSL tabs. With no selection the index
        ' is -1, which gives 0, matches no case and leaves the tabs unchanged. The row-click
        ' handler instead tests leAcctType.EditValue directly.
        lnAcctType = leAcctType.ItemIndex + 1
        Select Case lnAcctType
            Case 1
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = False
                tabNSDL.PageEnabled = False
            Case 2
                tabLdBackOffice.PageEnabled = False
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = False
            Case 3
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = False
            Case 4
                tabLdBackOffice.PageEnabled = False
                tabCDSL.PageEnabled = False
                tabNSDL.PageEnabled = True
            Case 5
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = False
                tabNSDL.PageEnabled = True
            Case 6
                tabLdBackOffice.PageEnabled = False
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = True
            Case 7
                tabLdBackOffice.PageEnabled = True
                tabCDSL.PageEnabled = True
                tabNSDL.PageEnabled = True
        End Select
    End Sub

    ''' <summary>
    ''' The handler flips the verify state of the row found for the focused client. For example,
    ''' with mncount at 3, checking an unverified row sets both cells to 1 and the label shows 4.
    ''' </summary>
    Private Sub grVwUnVerify_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryVerify.CheckStateChanged
        Dim KeyVal As String = ""
        If grVwUnVerifyClient.FocusedRowHandle >= 0 Then
            Dim RowHamdleId As Integer
            Dim lClientKey As String = grVwUnVerifyClient.GetRowCellValue(grVwUnVerifyClient.FocusedRowHandle, "Client_ID").ToString()
            ' The search starts at row 0 and returns the first row whose first column equals the
            ' key. If that column repeats a value, the earliest matching row is the one changed.
            RowHamdleId = grVwUnVerifyClient.LocateByValue(0, grVwUnVerifyClient.Columns(0), lClientKey)
            With grVwUnVerifyClient
                If .GetRowCellValue(RowHamdleId, "IsVerify") = 1 Then
                    .SetRowCellValue(RowHamdleId, "IsVerify", 0)
                    .SetRowCellValue(RowHamdleId, "IsCheck", 0)
                    mncount = mncount - 1
                Else
                    .SetRowCellValue(RowHamdleId, "IsVerify", 1)
                    .SetRowCellValue(RowHamdleId, "IsCheck", 1)
                    mncount = mncount + 1
                End If
            End With


        End If
        ' The label is refreshed even when no row is focused, which re-shows the unchanged count.
        lblRecordsUnVerified.Text = "Total Client(s) Selected : " & CStr(mncount)
    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        ExportGridToExcel(grVwUnVerifyClient, Me, True, Nothing, Nothing, False, False, False)
    End Sub


    Private Sub frmClientUnverify_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the four logo and motto controls on frmMenu are sent behind
        ' the other controls so they stay behind the form.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub

    Private Sub grConUnVerifyClient_Click(sender As Object, e As EventArgs) Handles grConUnVerifyClient.Click

    End Sub

    ''' <summary>
    ''' The two values are pinned to the integers 0 and 1.
    ''' </summary>
    Public Enum FormPurpose As Integer
        VerifyToUnverify = 0
        UpdateToUnverify = 1
    End Enum
End Class
