' Field validation and F2 lookups for an institutional client master form. Nearly every handler
' first exits when strAppendMode is empty; the branch-code Validated mirror and the dummy-client
' lookup do not check it. Each F2 lookup sets shared search globals, opens frmCommonSearch modally
' and splits the "~"-separated text it returns into the field. Each Validating handler builds a
' query string through objclsMasterother or objclsMasterlook and runs it with
' GetRecord_ReturnTable. When that query returns no rows, the handler shows a message, writes "."
' into the field and moves focus back to it. Option Compare Text makes every string comparison
' here case-insensitive.
Option Compare Text
Imports System.Security.Permissions
Imports System.Drawing.Printing
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm
    Dim objldcommon As LDcommonFunctions
    ''' <summary>
    ''' Handlers treat an empty value as "not adding or editing" and skip all checks and lookups.
    ''' </summary>
    Dim strAppendMode As String
    ''' <summary>
    ''' Its getInstitutionalClientMast builds query text, with the second argument picking the
    ''' query: 30 for PIN, 28 for branch, 12 for dummy clients.
    ''' </summary>
    Dim objclsMasterother As TORVEDOR.clsMasterother
    Private objclsMasterlook As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' The event is never cancelled; an invalid PIN only shows a message and takes focus back.
    ''' </summary>
    Private Sub ctxtGencorrepin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGencorrepin.Validating
        If strAppendMode = "" Then Exit Sub
        Dim strmobNO As String = ""
        Dim strMobchkRes As String = ""

        ' The check is on the trimmed length: " 560001 " passes with 6 characters, while "56001"
        ' has 5 and is rejected before any lookup.
        If ctxtGencorrepin.Text.Trim.ToString.Length <> 6 Then
            Dim DuplicateResult As DialogResult = XtraMessageBox.Show("Invalid PIN", "CL Create")
            ctxtGencorrepin.Focus()
            Exit Sub
        End If

        ' The database check runs only for the "Client Creation" activity; other activities stop
        ' after the length test.
        If gArrActivity(16) = "Client Creation" Then

            ' The correspondence state and PIN go into the selector-30 query. An empty result from
            ' GetRecord means no match, but the message is only a warning and the PIN is kept.
            strmobNO = objclsMasterother.getInstitutionalClientMast(gUsername, 30, "", "", "", "", "", leGencorrestate.Text.Trim, ctxtGencorrepin.Text.Trim, "", "", "", "", gConnectionString)
            strMobchkRes = ObjValidate.GetRecord(strmobNO, gConnectionString)
            If strMobchkRes = "" Then
                Dim result As DialogResult = XtraMessageBox.Show("PIN Not Exist", "CL Create")
            End If
        End If
    End Sub

    Private Sub ctxtLDBranchcode_Validated(sender As Object, e As EventArgs) Handles ctxtLDBranchcode.Validated
        ' This runs only after Validating finishes, so the display field gets whatever the
        ' validation left, including ".".
        ctxtDisplaybranchcode.Text = ctxtLDBranchcode.Text
    End Sub

    Private Sub ctxtGenpermcity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtGenpermcity.KeyDown
        Dim frmsearch As New frmCommonSearch
        Try
            If strAppendMode = "" Then Exit Sub
            ' For Karnataka, F2 does nothing. For any other state, the branch search is filtered
            ' by the state name in upper case.
            If UCase(Trim(leGenpermstate.EditValue.ToString)) = "KARNATAKA" Then
            Else

                If e.KeyCode = Keys.F2 Then
                    pcSearchSQL = "branchcommonserch"
                    pcSearchUnique = UCase(leGenpermstate.Text)
                    frmsearch.ShowDialog(Me)
                    ' The shared search key is cleared as soon as the modal dialog closes, so it
                    ' does not stay set after this lookup.
                    pcSearchSQL = ""
                    If frmsearch.pcSearchRetString <> "" Then
                        Dim Str() As String = Split(frmsearch.pcSearchRetString, "~")
                        ' The city is the first "~" field of the return, so "A~B" fills in "A".
                        ctxtGenpermcity.Text = Str(0).ToString
                    End If
                End If
            End If
        Catch ex As Exception
            gBlnMotherErrHandler(ex, Nothing)
        Finally
            ' The search form is created before the Try. It is built and disposed even when the
            ' handler exits early or on a key other than F2.
            frmsearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtldfamilycode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtldfamilycode.KeyDown
        Dim frmsearch As New frmCommonSearch
        Try
            If strAppendMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pcSearchSQL = "ldfamilycode"
                ' If the firm lookup has no EditValue, ToString throws, and the handler passes the
                ' exception to gBlnMotherErrHandler.
                pcSearchkeyValue1 = ((leldfirmname.EditValue)).ToString
                pcSearchUnique = UCase(ctxtLDBranchcode.Text)
                frmsearch.ShowDialog(Me)
                pcSearchSQL = ""
                If frmsearch.pcSearchRetString <> "" Then
                    Dim Str() As String = Split(frmsearch.pcSearchRetString, "~")
                    ' The code is the second "~" field; a return with no "~" makes Str(1) out of
                    ' range, and that error goes to the handler.
                    ctxtldfamilycode.Text = Str(1).ToString
                End If
            End If
        Catch ex As Exception
            gBlnMotherErrHandler(ex, Nothing)
        Finally
            frmsearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtldsubgroupcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtldsubgroupcode.KeyDown
        Dim frmsearch As New frmCommonSearch
        Try
            If strAppendMode = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                pcSearchSQL = "ldsubgroupcode"

                pcSearchkeyValue1 = ((leldfirmname.EditValue)).ToString
                pcSearchUnique = UCase(ctxtLDBranchcode.Text)
                Dim result As DialogResult = frmsearch.ShowDialog(Me)
                pcSearchSQL = ""

                If frmsearch.pcSearchRetString <> "" Then
                    Dim Str() As String = Split(frmsearch.pcSearchRetString, "~")
                    ' As in the family lookup, the second "~" field holds the code, so "X~Y" sets
                    ' "Y".
                    ctxtldsubgroupcode.Text = Str(1).ToString
                End If
            End If
        Catch ex As Exception
            gBlnMotherErrHandler(ex, Nothing)
        Finally
            frmsearch.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' One KeyPress handler is shared by every listed text box and checks each typed character
    ''' against the rule attached to that box.
    ''' </summary>
    Private Sub ctxtcorrisdno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        ctxtNseFoCustodian.KeyPress, ctxtLDowncode.KeyPress, ctxtLDBranchcode.KeyPress, ctxtMCXFoCustodian.KeyPress, ctxtMCXCash.KeyPress, _
        ctxtBseFoCustodian.KeyPress, ctxtnsecustodian.KeyPress, ctxtbsecustodian.KeyPress, ctxtcontractheaderline5.KeyPress, _
        ctxtcontractheaderline4.KeyPress, ctxtcontractheaderline3.KeyPress, ctxtcontractheaderline2.KeyPress, ctxtcontractheaderline1.KeyPress, _
        ctxtSEBIregistration.KeyPress, ctxt6A7Abankcode.KeyPress, ctxtldcustodiansebi.KeyPress, ctxtldfundsmanagercode.KeyPress, _
        ctxtldclientexchangecode.KeyPress, Ctxtdisplayowncode.KeyPress, ctxtldClientname.KeyPress, ctxtLDTerminalID.KeyPress, _
        ctxtGenfirstname.KeyPress, ctxtGenmiddlename.KeyPress, ctxtGenlastname.KeyPress, ctxtldfamilycode.KeyPress, ctxtldsubgroupcode.KeyPress, _
        ctxtGenpan.KeyPress, ctxtGencorreemail.KeyPress, ctxtldemailcc.KeyPress, ctxtemailbcc.KeyPress, ctxtGencorreline1.KeyPress, _
        ctxtGencorreline2.KeyPress, ctxtGencorreline3.KeyPress, ctxtGencorrepin.KeyPress, ctxtisdstdcode.KeyPress, ctxttelephone2.KeyPress, _
        ctxtGenpermline1.KeyPress, ctxtGenpermline2.KeyPress, ctxtGenpermline3.KeyPress, ctxtGenpermpin.KeyPress, ctxtcorrisdno.KeyPress, _
        ctxtcorrTelephone1.KeyPress, ctxtGencorrecity.KeyPress, ctxtGenpermcity.KeyPress, ctxtpager.KeyPress, ctxtgenmobileno.KeyPress, _
        ctxtgstno.KeyPress, ctxttelephone3.KeyPress, ctxtfaxnumber.KeyPress, ctxtldinstBackofficecode.KeyPress, ctxtomgeoAcronym.KeyPress, _
        ctxtkraregno.KeyPress, ctxtkraregplace.KeyPress, ctxtkraregauthority.KeyPress, ctxtDisplaybranchcode.KeyPress, ctxtldIVRCode.KeyPress, _
        ctxttelephone1.KeyPress, ctxtClientCode.KeyPress, ctxtcorrSTDno.KeyPress

        Try
            Dim ValidateClass As New clsValidate.CustomValidationRule
            ' The rule name is late-bound from the sender's Validator with ".Validate" appended,
            ' so rules "Numeric" become "Numeric.Validate". A control without a Validator throws,
            ' and the handler routes that to gBlnMotherErrHandler.
            Dim IsValid As Boolean = ValidateClass.Validate(CType(sender, Control), CType(e.KeyChar, Object), sender.Validator.GetValidationRules & ".Validate", "Required field", False)
            If Not IsValid Then
                ' Setting KeyChar to Chr(0) makes the text box ignore the rejected character.
                e.KeyChar = Chr(0)
            End If

        Catch ex As Exception
            gBlnMotherErrHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub Btngenepanverify_Click(sender As Object, e As EventArgs) Handles Btngenepanverify.Click
        Dim lgPanNo As String = ""
        Try

            If strAppendMode = "" Then Exit Sub


            ' The PAN check form opens modelessly through its default instance, so this form stays
            ' usable while it is open.
            FrmCheckpan.Show()

        Catch ex As Exception
            gBlnMotherErrHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldfamilycode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldfamilycode.Validating
        Dim lgcommandstring As String = ""
        Dim lgComboValue As DataTable
        Dim lgclientcode1 As String = ""
        If strAppendMode = "" Then
            Exit Sub
        End If
        ' EditValue is compared as an object, so both Nothing and "" count as no firm, and the
        ' check is skipped without any message.
        If leldfirmname.EditValue = "" Then
            Exit Sub
        End If
        If ctxtldfamilycode.Text.Trim = "" Then Exit Sub

        Try

            ' Family codes are looked up by code, branch and trimmed firm together, so the same
            ' code under another branch or firm does not match.
            lgcommandstring = objclsMasterlook.getldfamilycode(gUsername, 1, ctxtldfamilycode.Text,
                                                                                       ctxtLDBranchcode.Text, leldfirmname.EditValue.ToString.Trim, gConnectionString)
            lgComboValue = GetRecord_ReturnTable(lgcommandstring, gDatabaseName, gblntcpclientserver, gArrServerName(0), lgclientcode1, gConnectionString)
            ' A Nothing table gives no message. Only an empty table rejects the code.
            If Not lgComboValue Is Nothing Then
                If lgComboValue.Rows.Count = 0 Then
                    XtraMessageBox.Show("Invalid branch code -", "Client Master : " & Me.Text)
                    ctxtldfamilycode.Text = "."
                    ctxtldfamilycode.Focus()
                End If
            End If
            lgComboValue = Nothing

        Catch ex As Exception
            gBlnMotherErrHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtLDBranchcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtLDBranchcode.Validating
        Dim lgcommandstring As String = ""
        Dim lgComboValue As DataTable
        Dim lgclientcode1 As String = ""
        If strAppendMode = "" Then
            Exit Sub
        End If
        ' Unlike the family and sub-group checks, a missing firm here stops with a prompt and
        ' sends focus to the firm field.
        If leldfirmname.EditValue = "" Then
            XtraMessageBox.Show("Enter firm name ", "Client Master : " & Me.Text)
            leldfirmname.Focus()
            Exit Sub
        End If
        If ctxtLDBranchcode.Text.Trim = "" Then Exit Sub

        Try

            ' The selector-28 query takes the trimmed firm and the branch code.
            lgcommandstring = objclsMasterother.getInstitutionalClientMast(gUsername, 28, "", "", leldfirmname.EditValue.ToString.Trim, "", "", "", "", "", ctxtLDBranchcode.Text, "", "", gConnectionString)
            lgComboValue = GetRecord_ReturnTable(lgcommandstring, gDatabaseName, gblntcpclientserver, gArrServerName(0), lgclientcode1, gConnectionString)
            If Not lgComboValue Is Nothing Then
                If lgComboValue.Rows.Count = 0 Then
                    Dim UserResponse As DialogResult = XtraMessageBox.Show("Invalid branch code -", "Client Master : " & Me.Text)
                    ctxtLDBranchcode.Text = "."
                    ctxtLDBranchcode.Focus()

                End If
            End If
            lgComboValue = Nothing
            ' These two calls run whether or not the branch was found, including after the field
            ' was reset to ".".
            objldcommon.LD_EnableChange(Me, True)
            gValidateBranchcode(True)

        Catch ex As Exception
            gBlnMotherErrHandler(ex, Me)
        End Try
    End Sub

    Private Sub ctxtldsubgroupcode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldsubgroupcode.Validating
        Dim lgcommandstring As String = ""
        Dim lgComboValue As DataTable
        Dim lgclientcode1 As String = ""

        If strAppendMode = "" Then
            Exit Sub
        End If
        If leldfirmname.EditValue = "" Then
            Exit Sub
        End If
        If ctxtldsubgroupcode.Text.Trim = "" Then Exit Sub
        Try
            lgcommandstring = objclsMasterlook.getldsubgroupcode(gUsername, 1, ctxtldsubgroupcode.Text,
                                                                                       ctxtLDBranchcode.Text, leldfirmname.EditValue.ToString, gConnectionString)
            lgComboValue = GetRecord_ReturnTable(lgcommandstring, gDatabaseName, gblntcpclientserver, gArrServerName(0), lgclientcode1, gConnectionString)
            If Not lgComboValue Is Nothing Then
                If lgComboValue.Rows.Count = 0 Then
                    Dim UserResponse As DialogResult = XtraMessageBox.Show("Invalid sub group code -", "Client Master : " & Me.Text)
                    ctxtldsubgroupcode.Text = "."
                    ctxtldsubgroupcode.Focus()
                End If
            End If
            lgComboValue = Nothing
        Catch ex As Exception
            gBlnMotherErrHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' This lookup runs in any mode because it never checks strAppendMode.
    ''' </summary>
    Private Sub ctxtDummyClientcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtDummyClientcode.KeyDown
        Dim frmsearch As New frmCommonSearch
        Dim strSql As String = ""
        Dim ELMStr As String = ""
        Dim intCnt As Integer = 0
        Try
            If e.KeyCode = Keys.F2 Then
                strSql = objclsMasterother.getInstitutionalClientMast(gUsername, 12, "", "", "", "", "", "", "", "", "", "", "", CType(0, String))
                ' In ELM01 mode the query is rebuilt with the same arguments and an " and "
                ' fragment from Enter_EncryptSql is appended.
                If gDatabaseMode = DatabaseMode.ELM01 Then
                    strSql = ""
                    strSql = objclsMasterother.getInstitutionalClientMast(gUsername, 12, "", "", "", "", "", "", "", "", "", "", "", CType(0, String))
                    strSql = strSql & Enter_EncryptSql(Chr(32) & " and " & Chr(32), "and")
                    ' With the "ENCRYPT" connection setting, a "|"-separated token from Rnd is
                    ' appended and kept in gRandomToken. The text is logged before and after
                    ' CommonCryptoEngine encrypts it.
                    If gConnectionString = "ENCRYPT" Then
                        gRandomToken = CStr(Rnd())
                        strSql = strSql & "|" & gRandomToken
                        Logger.WriteLog(LogCategory.Debug, "Plain SQL : " & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, "")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL : " & strSql)
                    End If
                End If
                ' The shared key is emptied so the search form works from its SearchSQL property
                ' instead.
                pcSearchSQL = ""
                With frmsearch
                    ' The "~"-separated column layout string is passed to the search form
                    ' unchanged.
                    .pcColWidth = "2~10~entityclccode~Client Code~0~77~1~SUNDRY DR~enttiy_name~Client name~316~244"
                    .pcSearchFormCap = "Select Dummy Client Code"
                    .Height = 348
                    .SearchSQL = strSql
                    ' Results are sorted by client code in descending order.
                    .OrderBy = "ORDER BY entityclccode desc "
                    .SearchFiledsList = "entityclccode,CLOSINGBALANCE,enttiy_name"
                    .ShowDialog(Me)
                End With
                If frmsearch.pcSearchRetString <> "" Then
                    Dim Str() As String = Split(frmsearch.pcSearchRetString, "~")
                    ' The client code is the first "~" field of the chosen row.
                    ctxtDummyClientcode.Text = Str(0).ToString
                End If
            End If
        Catch ex As Exception
            gBlnMotherErrHandler(ex, Nothing)
        Finally
            frmsearch.Dispose()
        End Try
    End Sub

End Class
