' Handles the scheme code text box of the stock holding control, using the firm and client
' selected on the parent form loFrmBranchClntDet. Pressing F2 opens a search dialog listing the
' schemes of the selected firm and copies the pick into the box. Validating checks the typed code
' against MWPLSTKINVSTMNTPLANMST and asks the user to confirm. It then checks that the scheme is
' still open and calls updateschememasterclosetrans or updatenomineedetails, depending on edit
' mode, any existing nominee row and the parent's bounce, unclear and refundable flags. Both
' handlers do nothing while the parent's pceditmode is empty, and they send any exception to
' CATCHEXCEPTION. Option Compare Text makes every string "=" and "<>" here case-insensitive, so
' "edit" matches "EDIT".
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService
Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Lookup helper whose GetRecord result is treated as an empty string when the query finds no
    ''' row.
    ''' </summary>
    Dim loClsValidate As clsValidate

    Private Sub cTxtSchemeCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtSchemeCode.KeyDown
        Dim loFrmCommonSearch As New frmCommonSearch
        Try
            ' An empty edit mode means the parent is only viewing, so key presses are ignored.
            If loFrmBranchClntDet.pceditmode = "" Then
                Exit Sub
            End If
            ' Set on every key press while editing, not only on F2.
            loFrmBranchClntDet.checkrecieptentry = True

            If e.KeyCode = Keys.F2 Then
                Dim loFrmSearch As frmCommonSearch = loFrmCommonSearch
                Dim pcCompanyName As String = loFrmBranchClntDet.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim
                Dim lcSearchSQL As String = ""
                lcSearchSQL = lcSearchSQL & "SELECT TABLEID ID,CHQSTSCMNAME SCHEMENAME, CHQSTSCMCODE SCHEMECODE FROM MWPLSTKINVSTMNTPLANMST WHERE COMPANYSHORTNAME="
                ' Single quotes are doubled so that a firm name such as O'Neil becomes 'O''Neil'
                ' and stays one SQL literal.
                lcSearchSQL = lcSearchSQL & "'" & pcCompanyName.Replace("'", "''") & "'"
                With loFrmSearch
                    pcSearchForm = ""
                    .pcSearchFormCap = "Search Scheme Code"
                    .StartPosition = FormStartPosition.CenterParent
                    ' Semicolon-separated captions, one for each of the three selected columns, in
                    ' order.
                    .SearchFiledsList = "ID;Scheme Name;Scheme Code"
                    .SearchSQL = lcSearchSQL
                    .ctxtSreachText.Text.ToUpper()
                    Dim lores As DialogResult = .ShowDialog()
                    ' An empty ResultList means the dialog closed without a selection, so the box
                    ' keeps its text.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' The search returns the chosen row as a pipe-separated string, and its first
                    ' field goes into the box.
                    Dim larrResult() As String = Split(loFrmSearch.pcSearchRetString, "|")
                    cTxtSchemeCode.Text = larrResult(0)
                End With
            End If
        Catch ex As Exception
            CATCHEXCEPTION(ex, Nothing)
        Finally
            ' Runs on every path, including the early Exit Sub statements, so the dialog is always
            ' released.
            loFrmCommonSearch.Dispose()
        End Try
    End Sub

    Private Sub cTxtSchemeCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtSchemeCode.Validating
        Try
            If loFrmBranchClntDet.pceditmode = "" Then
                Exit Sub
            End If

            ' A blank code is accepted without any lookup or prompt.
            If cTxtSchemeCode.Text.Trim = "" Then
                Exit Sub
            End If

            Dim lcSQLQuery As String = ""
            Dim lcResult As String = ""
            Dim lcSQLQuery1 As String = ""
            Dim lcResult1 As String = ""
            Dim lcPopup As String = ""
            Dim ldTableTemp As New DataTable
            Dim pcCompanyName As String = loFrmBranchClntDet.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim

            ' Institutional clients not entered through the web must use NEW or REQ, in any letter
            ' case. Returning without setting e.Cancel only moves focus back to the box.
            If loFrmBranchClntDet.loUsrLDDetails.lelduccclientcategory.Text = "INSTITUTIONAL CLIENT" And loFrmBranchClntDet.loUsrLDDetails.ctxtldbranchcode.Text <> "WEB USER" Then
                If loFrmBranchClntDet.loUsrLDDetails.lelduccclientcategory.Text = "INSTITUTIONAL CLIENT" And (cTxtSchemeCode.Text.Trim.ToUpper <> "NEW" And cTxtSchemeCode.Text.Trim.ToUpper <> "REQ") Then
                    XtraMessageBox.Show("Scheme Code Should Be NEW/REQ for New Transaction", ZENSATRO_Caption)
                    cTxtSchemeCode.Focus()
                    Exit Sub
                End If
            End If

            lcSQLQuery = ""
            lcResult = ""
            lcSQLQuery = lcSQLQuery & "SELECT TABLEID FROM MWPLSTKINVSTMNTPLANMST WHERE COMPANYSHORTNAME='" & pcCompanyName.Replace("'", "''") & "'"
            lcSQLQuery = lcSQLQuery & " and CHQSTSCMCODE='" & cTxtSchemeCode.Text.Trim.Replace("'", "''") & "'"
            ' Existence check: a blank result means the firm has no scheme with this code.
            lcResult = loClsValidate.GetRecord(lcSQLQuery, 0)
            If lcResult.Trim = "" Then
                XtraMessageBox.Show("Invalid Scheme Code", ZENSATRO_Caption)
                UsrBranchClntDet.loUsrStockHolding.cTxtSchemeCode.Focus()
                Exit Sub
            Else
                ' Answering No leaves the code in the box without updating anything.
                If XtraMessageBox.Show("Do You Want to Select Scheme Code ?", "IFSD Message", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    lcSQLQuery = ""
                    ' trunc drops the time of day, so the start and end are compared as whole
                    ' days.
                    lcSQLQuery = lcSQLQuery & "SELECT CHQSTSCMCMPNYNAME, trunc(CHQSTSCMCDATEFRM) CHQSTSCMCDATEFRM, trunc(CHQSTSCMCDATETO) CHQSTSCMCDATETO FROM MWPLSTKINVSTMNTPLANMST WHERE COMPANYSHORTNAME='" & pcCompanyName.Replace("'", "''") & "'"
                    lcSQLQuery = lcSQLQuery & " and CHQSTSCMCODE='" & cTxtSchemeCode.Text.Trim.Replace("'", "''") & "'"

                    ldTableTemp = mintable.GetDataTable(lcSQLQuery, mnpcommOraConn, mnpcommOraCmd, pcTableName(0), lcPopup, Nothing)
                    If ldTableTemp.Rows.Count > 0 Then
                        ' Equal start and end days, or a start after the end, mean the scheme is
                        ' closed and reach the messages below. Only a start strictly before the
                        ' end continues.
                        If CDate(ldTableTemp.Rows(0)("CHQSTSCMCDATEFRM")) <= CDate(ldTableTemp.Rows(0)("CHQSTSCMCDATETO")) Then
                            If CDate(ldTableTemp.Rows(0)("CHQSTSCMCDATEFRM")) < CDate(ldTableTemp.Rows(0)("CHQSTSCMCDATETO")) Then
                                ' In EDIT mode the scheme master is updated directly, without
                                ' checking nominee records.
                                If loFrmBranchClntDet.pceditmode = "EDIT" Then
                                    updateschememasterclosetrans(cTxtSchemeCode.Text.Trim, pcCompanyName)
                                Else
                                    lcSQLQuery = ""
                                    lcResult = ""
                                    ' Looks for an existing nominee row for the parent's current
                                    ' client number.
                                    lcSQLQuery = lcSQLQuery & "SELECT NOM1CLIENTNUMBER FROM MWPLNOMINEEDETAILS WHERE NOM1CLIENTNUMBER= " & loFrmBranchClntDet.mnpcommonclientnumber
                                    lcResult = loClsValidate.GetRecord(lcSQLQuery, 0)

                                    ' With no nominee row, the scheme master path is used, as in
                                    ' edit mode.
                                    If lcResult = "" Then
                                        updateschememasterclosetrans(cTxtSchemeCode.Text.Trim, pcCompanyName)
                                    Else
                                        ' A stored value that differs from the entered code,
                                        ' ignoring case, goes to updatenomineedetails instead of
                                        ' the entered code.
                                        If cTxtSchemeCode.Text.Trim <> lcResult.Trim Then

                                            updatenomineedetails(lcResult, cTxtSchemeCode.Text.Trim, pcCompanyName)
                                        Else
                                            lcSQLQuery1 = ""
                                            lcResult1 = ""

                                            lcSQLQuery1 = lcSQLQuery1 & "SELECT MWPLNOM1ALADIMENAME FROM MWPLNOMINEEDETAILS WHERE NOM1ALADIME= "
                                            lcSQLQuery1 = lcSQLQuery1 & loFrmBranchClntDet.mnpcommonclientnumber
                                            lcResult1 = loClsValidate.GetRecord(lcSQLQuery1, 0)

                                            ' Each of the bounce, unclear and refundable flags
                                            ' leads to the same updatenomineedetails call when the
                                            ' second lookup is non-blank. Only when all three fail
                                            ' does the scheme master update run.
                                            If loFrmBranchClntDet.boolchkbounce = True And lcResult1.Trim <> "" Then
                                                updatenomineedetails(lcResult1, cTxtSchemeCode.Text.Trim, pcCompanyName)
                                            Else
                                                If loFrmBranchClntDet.boolchkunclear = True And lcResult1.Trim <> "" Then
                                                    updatenomineedetails(lcResult1, cTxtSchemeCode.Text.Trim, pcCompanyName)
                                                Else
                                                    If loFrmBranchClntDet.boolchkrefundable = True And lcResult1.Trim <> "" Then
                                                        updatenomineedetails(lcResult1, cTxtSchemeCode.Text.Trim, pcCompanyName)
                                                    Else
                                                        updateschememasterclosetrans(cTxtSchemeCode.Text.Trim, pcCompanyName)
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Set after every non-EDIT update path, telling the parent
                                    ' that a scheme-based update was made.
                                    loFrmBranchClntDet.boolupdatebrokonscheme = True
                                End If
                            Else
                                XtraMessageBox.Show("Already Scheme Code is Closed", ZENSATRO_Caption)
                                cTxtSchemeCode.Focus()
                                Exit Sub
                            End If
                        Else
                            XtraMessageBox.Show("Already Scheme Code is Closed", ZENSATRO_Caption)
                            cTxtSchemeCode.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' The error is reported but validation is not cancelled, so focus can still leave the
            ' box.
            CATCHEXCEPTION(ex, Nothing)
        End Try

    End Sub

End Class
