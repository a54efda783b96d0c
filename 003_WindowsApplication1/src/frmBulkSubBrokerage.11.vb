' Checks the bulk sub-brokerage form and, once the user confirms, sends it as a list of
' "name=value" strings through Vb2000.DLLInterface.EXECQuery under the "IN_SVL" query. Each check
' shows a message box and returns at the first failure, so nothing is sent unless every earlier
' check passed. The reply's two-character prefix decides whether the form stays as it is or is
' locked. When it is locked, pContent decides whether the entries are kept for a further transmit
' or the whole screen is reset.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmBulkSubBrokerage
    Inherits XtraForm

    ''' <summary>
    ''' pContent is sent as sOrigin and also picks what happens after a reply starting "E#": "N"
    ''' keeps the entries and enables btnTransmitInLD, and any other value clears the form.
    ''' pBranchCode is sent only as sLoginBranch.
    ''' </summary>
    Private Sub PrepareTransmit(ByVal pContent As Char, ByVal pBranchCode As String)
        ' Declared before the Try, and only built once the user answers Yes, so it stays empty on
        ' every earlier exit.
        Dim strexchangelist As String = ""
        Try
            ' With the default exchange box ticked, at least one of the four sub broker code boxes
            ' must hold text; only all four blank is rejected.
            If chkDefaultExchange.CheckState = CheckState.Checked Then
                If ctxtsubcode1.Text = "" And ctxtsubcode2.Text = "" And ctxtldsubcode3.Text = "" And ctxtldsubcode4.Text = "" Then
                    Dim dlResult As DialogResult = XtraMessageBox.Show("Enter the sub broker code for LD details or it is not a Sub Broker code.", "CCM Message" + Me.Text)
                    Exit Sub
                End If
            End If
            ' Each ticked sub broker flag (1 to 4) needs text in its own code box. The four checks
            ' run in order, so only the first gap is reported.
            If chksubrokflag1.CheckState = CheckState.Checked Then
                If ctxtsubcode1.Text = "" Then
                    Dim dlResult As DialogResult = XtraMessageBox.Show("Enter the sub broker code for sub broker 1 details or Uncheck broker checkbox.", "CCM Message" + Me.Text)
                    Exit Sub
                End If
            End If
            If chksubrokflag2.CheckState = CheckState.Checked Then
                If ctxtsubcode2.Text = "" Then
                    Dim dlResult As DialogResult = XtraMessageBox.Show("Enter the sub broker code for sub broker 2 details or Uncheck broker checkbox.", "CCM Message" + Me.Text)
                    Exit Sub
                End If
            End If

            If chksubrokflag3.CheckState = CheckState.Checked Then
                If ctxtldsubcode3.Text = "" Then
                    Dim dlResult As DialogResult = XtraMessageBox.Show("Enter the sub broker code for LD details or Uncheck LD checkbox.", "CCM Message" + Me.Text)
                    Exit Sub
                End If
            End If
            If chksubrokflag4.CheckState = CheckState.Checked Then
                If ctxtldsubcode4.Text = "" Then
                    Dim dlResult As DialogResult = XtraMessageBox.Show("Enter the sub broker code for LD details or Uncheck LD checkbox.", "CCM Message" + Me.Text)
                    Exit Sub
                End If
            End If
            ' The business rule needs all seven LD segment boxes filled, including SLBM; one blank
            ' box is enough to stop.
            If nchkBusinessRule.CheckState = CheckState.Checked Then
                If ctxtldcashsegment.Text = "" Or ctxtldfuturestrades.Text = "" Or ctxtldoptiontrades.Text = "" Or ctxtldNIFTYTrades.Text = "" Or ctxtldBankTrades.Text = "" Or ctxtLDStocktrades.Text = "" Or ctxtldslbmtrade.Text = "" Then
                    Dim dlResult As DialogResult = XtraMessageBox.Show("Fill data for Brokerage for LD", "CCM Message" + Me.Text)
                    Exit Sub
                End If
            End If
            ' bCombine becomes True when any of six LD segment codes, excluding the SLBM box,
            ' begins with "CM_" or "FO_". InStr returns 1 only for a match at the start, and
            ' CompareMethod.Text ignores case, so "cm_X" sets it while "XCM_" gives 2 and does
            ' not.
            Dim bCombine As Boolean = False
            Dim strCombincode As String = ""

            'Check segment code 
            If InStr(ctxtldcashsegment.Text, "CM_", CompareMethod.Text) = 1 Or _
                InStr(ctxtldfuturestrades.Text, "CM_", CompareMethod.Text) = 1 Or _
                InStr(ctxtldoptiontrades.Text, "CM_", CompareMethod.Text) = 1 Or _
                InStr(ctxtldNIFTYTrades.Text, "CM_", CompareMethod.Text) = 1 Or _
                InStr(ctxtldBankTrades.Text, "CM_", CompareMethod.Text) = 1 Or _
                InStr(ctxtLDStocktrades.Text, "CM_", CompareMethod.Text) = 1 Then
                bCombine = True
            End If
            If InStr(ctxtldcashsegment.Text, "FO_", CompareMethod.Text) = 1 Or _
               InStr(ctxtldfuturestrades.Text, "FO_", CompareMethod.Text) = 1 Or _
               InStr(ctxtldoptiontrades.Text, "FO_", CompareMethod.Text) = 1 Or _
               InStr(ctxtldNIFTYTrades.Text, "FO_", CompareMethod.Text) = 1 Or _
               InStr(ctxtldBankTrades.Text, "FO_", CompareMethod.Text) = 1 Or _
               InStr(ctxtLDStocktrades.Text, "FO_", CompareMethod.Text) = 1 Then bCombine = True

            ' The 100 limit on summed brokerage applies only when no combined code was found and
            ' sub broker 1 has a non-blank code. Val reads the leading number and gives 0 for
            ' blank text, so blank boxes add nothing here. Each of the five kinds is summed over
            ' the four brokers: jobbing 40+30+20+15 = 105 fails, while 40+30+20+10 = 100 passes.
            If bCombine = False Then

                If Not (ctxtsubcode1.Text.Trim = "") Then

                    If Val(ntxtjobbing1.Text) + Val(ntxtjobbing2.Text) + Val(ntxtjobbing3.Text) + Val(ntxtjobbing4.Text) > 100 Or _
                        Val(ntxtdelivery1.Text) + Val(ntxtdelivery2.Text) + Val(ntxtdelivery3.Text) + Val(ntxtdelivery4.Text) > 100 Or _
                        Val(ntxtoptions1.Text) + Val(ntxtoptions2.Text) + Val(ntxtoptions3.Text) + Val(ntxtoptions4.Text) > 100 Or _
                        Val(ntxtfutures1.Text) + Val(ntxtfutures2.Text) + Val(ntxtfutures3.Text) + Val(ntxtfutures4.Text) > 100 Or
                        Val(ntxtslbm1.Text) + Val(ntxtslbm2.Text) + Val(ntxtslbm3.Text) + Val(ntxtslbm4.Text) > 100 Then
                        Dim dlresult As DialogResult = XtraMessageBox.Show("Sum of Brokerage percentage fo all four  Sub broker cannot be higher than hundred (100)", "Warning in Combination")
                        Exit Sub
                    End If
                End If

            End If
            ' An empty valid-till date, or the text "30/12/1899", is rejected and focus moves to
            ' the date box. The ElseIf chain then reports only the first broker, 1 to 4, with any
            ' of its five brokerage boxes blank.
            If (dtxtsubbrokvaliddate.Text = "" Or dtxtsubbrokvaliddate.Text = "30/12/1899") Then
                Dim dlResult As DialogResult = XtraMessageBox.Show("Please Enter the Valid Till Date", "CCM Message" + Me.Text, MessageBoxButtons.OK)
                dtxtsubbrokvaliddate.Focus()
                Exit Sub
            ElseIf ntxtjobbing1.Text = "" Or ntxtdelivery1.Text = "" Or ntxtoptions1.Text = "" Or ntxtfutures1.Text = "" Or ntxtslbm1.Text = "" Then
                Dim dlresult As DialogResult = XtraMessageBox.Show("Please Enter the Brokrage for Sub Broker 1", "CCM Message" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            ElseIf ntxtjobbing2.Text = "" Or ntxtdelivery2.Text = "" Or ntxtoptions2.Text = "" Or ntxtfutures2.Text = "" Or ntxtslbm2.Text = "" Then
                XtraMessageBox.Show("Please Enter the Brokrage for Sub Broker 1", "CCM Message" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            ElseIf ntxtjobbing3.Text = "" Or ntxtdelivery3.Text = "" Or ntxtoptions3.Text = "" Or ntxtfutures3.Text = "" Or ntxtslbm3.Text = "" Then
                Dim dlresult As DialogResult = XtraMessageBox.Show("Please Enter the Brokrage for Sub Broker 1", "CCM Message" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            ElseIf ntxtjobbing4.Text = "" Or ntxtdelivery4.Text = "" Or ntxtoptions4.Text = "" Or ntxtfutures4.Text = "" Or ntxtslbm4.Text = "" Then
                Dim dlresult As DialogResult = XtraMessageBox.Show("Please Enter the Brokrage for Sub Broker 1", "CCM Message" + Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Only Yes goes on to transmit. No and Cancel both leave the form untouched.
            Dim ans As String = XtraMessageBox.Show("Confirm to transmit the Sub Brokerage Structure", "CCM Message" + Me.Text, MessageBoxButtons.YesNoCancel)

            If ans = vbYes Then
                Dim strexcodes As New ArrayList
                Dim strmsgreturn As String
                ' Collects the exchanges whose Client cell is 1 as a comma list with a trailing
                ' comma, e.g. two rows A and B give "A,B,". If none are ticked, an empty list is
                ' sent.
                For jcnt As Integer = 0 To grVwExchange.RowCount - 1
                    If grVwExchange.GetRowCellValue(jcnt, "Client") = 1 Then
                        strexchangelist = strexchangelist & grVwExchange.GetRowCellValue(jcnt, "exchange_code").ToString.Trim & ","
                    End If
                Next

                ' The list starts with the query name, followed by one "name=value" entry per
                ' field. When EditValue is Nothing, & concatenation gives an empty value after the
                ' "=".
                With strexcodes

                    .Add("IN_SVL")

                    .Add("sCliFirmCode=" & leldfirmname.EditValue)
                    .Add("sLongType=" & gstrLongType)
                    .Add("sExchangeCode=" & strexchangelist)
                    .Add("sBranchCd=" & ctxtFamilyCodeFrom.Text)
                    .Add("sFamilyCde=" & ctxtFamilyCodeTo.Text)
                    .Add("sCodeFrom=" & ntxtFromClient.Text)
                    .Add("sCodeTo=" & ntxtToClient.Text)
                    .Add("sBusinessRuleFlag=" & IIf(nchkBusinessRule.Checked, "Y", "N"))
                    .Add("sCashSegmentCode=" & ctxtldcashsegment.Text)
                    .Add("sFutureSegmentCode=" & ctxtldfuturestrades.Text)
                    .Add("sOptionSegmentCode=" & ctxtldoptiontrades.Text)
                    ' The four sCBRBrokeragePerc keys carry the text of the four sub broker code
                    ' boxes. sCBRMaxBrok1 to 4 carry the matching volume brokerage boxes.
                    .Add("sCBRBrokeragePerc=" & ctxtsubcode1.Text)
                    .Add("sJbBrok1=" & ntxtjobbing1.Text)
                    .Add("sCBRMaxBrok1=" & ctxtvolbrokerage1.Text)
                    .Add("sJbBrok1IsPercentage=" & lejobbing1per.EditValue)
                    .Add("sDlBrok1=" & ntxtdelivery1.Text)
                    .Add("sDlBrok1IsPercentage=" & ledelivery1per.EditValue)
                    .Add("sFbBrok1=" & ntxtfutures1.Text)
                    .Add("sFbBrok1IsPercentage=" & lefutures2per.EditValue)
                    .Add("sOpBrok1=" & ntxtoptions1.Text)
                    .Add("sOpBrok1IsPercentage=" & leoptions1per.EditValue)
                    .Add("sCBRBrokeragePerc1=" & ctxtsubcode2.Text)
                    .Add("sJbBrok2=" & ntxtjobbing2.Text)
                    .Add("sCBRMaxBrok2=" & ctxtvolbrokerage2.Text)
                    .Add("sJbBrok2IsPercentage=" & lejobbing2per.EditValue)
                    .Add("sCBRBrokeragePerc2=" & ctxtldsubcode3.Text)
                    .Add("sJbBrok3=" & ntxtjobbing3.Text)
                    .Add("sCBRMaxBrok3=" & ctxtvolbrokerage3.Text)
                    .Add("sJbBrok3IsPercentage=" & lejobbing3per.EditValue)
                    .Add("sCBRBrokeragePerc3=" & ctxtldsubcode4.Text)

                    .Add("sJbBrok4=" & ntxtjobbing4.Text)
                    .Add("sCBRMaxBrok4=" & ctxtvolbrokerage4.Text)
                    .Add("sJbBrok4IsPercentage=" & lejobbing4per.EditValue)

                    ' sFbBrok1, sFbBrok1IsPercentage, sOpBrok1 and sOpBrok1IsPercentage were
                    ' already added above, so the list carries these keys twice. Which value
                    ' counts depends on how the receiver reads repeated names.
                    .Add("sFbBrok1=" & ntxtfutures1.Text)
                    .Add("sFbBrok2=" & ntxtfutures2.Text)
                    .Add("sFbBrok3=" & ntxtfutures3.Text)
                    .Add("sFbBrok4=" & ntxtfutures4.Text)
                    .Add("sFbBrok1IsPercentage=" & lefutures1per.EditValue)
                    .Add("sFbBrok2IsPercentage=" & lefutures2per.EditValue)
                    .Add("sFbBrok3IsPercentage=" & lefutures3per.EditValue)
                    .Add("sFbBrok4IsPercentage=" & lefutures4per.EditValue)

                    .Add("sOpBrok1=" & ntxtoptions1.Text)
                    .Add("sOpBrok2=" & ntxtoptions2.Text)
                    .Add("sOpBrok3=" & ntxtoptions3.Text)
                    .Add("sOpBrok4=" & ntxtoptions4.Text)
                    .Add("sOpBrok1IsPercentage=" & leoptions1per.EditValue)
                    .Add("sOpBrok2IsPercentage=" & leoptions2per.EditValue)
                    .Add("sOpBrok3IsPercentage=" & leoptions3per.EditValue)
                    .Add("sOpBrok4IsPercentage=" & leoptions4per.EditValue)
                    .Add("sDlBrok2=" & ntxtdelivery2.Text)
                    .Add("sDlBrok3=" & ntxtdelivery3.Text)
                    .Add("sDlBrok4=" & ntxtdelivery4.Text)
                    .Add("sDlBrok2IsPercentage=" & ledelivery2per.EditValue)
                    .Add("sDlBrok3IsPercentage=" & ledelivery3per.EditValue)
                    .Add("sDlBrok4IsPercentage=" & ledelivery4per.EditValue)
                    ' Both dates use the "dd/MMM/yyyy" pattern, so the month appears as an
                    ' abbreviated name in the current culture rather than as a number.
                    .Add("sOldEffectiveDate=" & dtxtsubbrokolddate.DateTime.ToString("dd/MMM/yyyy"))
                    .Add("sNewEffectiveDate=" & dtxtsubbrokvaliddate.DateTime.ToString("dd/MMM/yyyy"))
                    ' pContent is a single Char, so sOrigin is always one character long.
                    .Add("sOrigin=" & pContent)
                    .Add("sBranchCode=" & ccboBranch.Text)
                    .Add("sLoginBranch=" & pBranchCode)
                    .Add("sUserId=" & gstrUserId)
                    ' Each ticked box is sent as "Y" and an unticked one as "N", through IIf.
                    .Add("sUpdateFlag=" & IIf(chkDefaultExchange.Checked, "Y", "N"))
                    .Add("smaskedsubflag1=" & IIf(chksubrokflag1.Checked, "Y", "N"))
                    .Add("smaskedsubflag2=" & IIf(chksubrokflag2.Checked, "Y", "N"))
                    .Add("smaskedsubflag3=" & IIf(chksubrokflag3.Checked, "Y", "N"))
                    .Add("smaskedsubflag4=" & IIf(chksubrokflag4.Checked, "Y", "N"))
                    .Add("sBSENIFTY=" & ctxtldNIFTYTrades.Text)
                    .Add("sBSEBANKNIFTY=" & ctxtldBankTrades.Text)
                    .Add("sBSEEQTY=" & ctxtLDStocktrades.Text)
                    .Add("sBrok1SLBM=" & ntxtslbm1.Text)
                    .Add("sBrok2SLBM=" & ntxtslbm2.Text)
                    .Add("sBrok3SLBM=" & ntxtslbm3.Text)
                    .Add("sBrok4SLBM=" & ntxtslbm4.Text)
                    .Add("sBrok1SLBMPercentage=" & leslbm1per.EditValue)
                    .Add("sBrok2SLBMPercentage=" & leslbm2per.EditValue)
                    .Add("sBrok3SLBMPercentage=" & leslbm3per.EditValue)
                    .Add("sBrok4SLBMPercentage=" & leslbm4per.EditValue)
                    .Add("sLDSLBM=" & ctxtldslbmtrade.Text)

                End With
                ' The reply is read as a two-character status prefix followed by the message text
                ' shown to the user.
                strmsgreturn = Vb2000.DLLInterface.EXECQuery("IN_SVL", strexcodes, gstrLoginUserId, gstrLoginBranchCode, garrDealingEntity(0), 1)
                ' A reply not starting with "E#" shows its text and returns with the form still
                ' editable. An "E#" reply shows its text and goes on to lock the form. A reply
                ' shorter than two characters makes Substring throw, which the Catch below
                ' handles.
                If strmsgreturn.Substring(0, 2) <> "E#" Then
                    XtraMessageBox.Show(strmsgreturn.Substring(2), "CCM Message" + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(strmsgreturn.Substring(2), "CCM Message" + Me.Text, MessageBoxButtons.OK)
                End If
                ' The form is made read-only: save is disabled, refresh is enabled, both grids
                ' stop accepting edits and the exchange ticks are cleared.
                strexcodes.Clear()
                cmdsave.Enabled = False
                cmdRefresh.Enabled = True
                nchkSelectAllExch.Enabled = False
                nchkBusinessRule.Enabled = False
                chkDefaultExchange.Enabled = False
                grVwClientList.OptionsBehavior.Editable = False
                grVwExchange.OptionsBehavior.Editable = False
                prcClearExhCheckBox()
                ' With "N", the entries stay on screen and btnTransmitInLD is enabled so the same
                ' structure can be sent again.
                If pContent = "N" Then
                    btnTransmitInLD.Enabled = True
                    Exit Sub
                Else
                    btnTransmitInLD.Enabled = False
                    ' For any other origin, the form returns to a fresh state. Only the firm
                    ' lookup is open, the branch stays disabled until a firm is chosen, the
                    ' family-code and entire-client boxes are ticked and both grids are unbound.
                    prcClearScreen()
                    leldfirmname.EditValue = Nothing
                    ccboBranch.EditValue = Nothing
                    ctxtFamilyCodeFrom.Text = ""
                    ctxtFamilyCodeTo.Text = ""
                    ntxtFromClient.Text = ""
                    ntxtToClient.Text = ""
                    leldfirmname.Enabled = True
                    ccboBranch.Enabled = False
                    nchkFamilyCode.Checked = True
                    nchkEntireClient.Checked = True
                    nchkBusinessRule.Checked = False
                    nchkBusinessRule.Enabled = False
                    nchkFamilyCode.Enabled = True
                    nchkEntireClient.Enabled = True
                    cmdImportClientList.Enabled = False
                    grConExchange.DataSource = Nothing
                    grConClientList.DataSource = Nothing
                    nchkSelectAllClient.CheckState = CheckState.Unchecked
                    Exit Sub
                End If

            ElseIf ans = vbNo Then
                Exit Sub
            ElseIf ans = vbCancel Then

            End If

        Catch exp As Exception
            ' Any exception, whether from a late-bound grid cell comparison, a conversion or the
            ' reply parsing, goes to GlobusError along with this form.
            GlobusError(exp, Me)
        End Try

    End Sub

End Class
