' Saves a client's joint bank and mutual fund account details and switches the form between edit
' and browse state. The save handler checks both grids, builds a list of "NAME=value" strings from
' the editors and posts it to the InsertUpdate.aspx service. When the default-bank checkbox is
' ticked, it then posts a second request to UpdateDefaultBank.aspx. The key handler and bh_cancel
' both use Pstate, where "A" or "E" means add or edit. bh_cancel returns the form to read-only
' browse state and reloads the grid. Option Compare Text makes this file's string comparisons
' case-insensitive, so "sb" matches "SB".
Option Compare Text

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim LdMenuToolbar As New LDToolBar
    Dim LdComFunc As New LDcommonFunctions
    ''' <summary>
    ''' Editing state: "A" or "E" blocks browse-only keys, and bh_cancel resets it to "".
    ''' </summary>
    Dim Pstate As String
    Dim MCINCODE As String
    Dim MCTRTY As String
    ''' <summary>
    ''' Sent as MCCORRES in both the detail request and the default-bank request.
    ''' </summary>
    Dim mccorres As Integer
    ''' <summary>
    ''' Sent as the default flag in the default-bank request; this file only ever sets it to 1.
    ''' </summary>
    Dim mccd As Integer
    ''' <summary>
    ''' Only the values 1, 3 and 5 turn on the joint-grid checks in the save handler.
    ''' </summary>
    Dim mcint As Integer
    Dim mcclientcode As String
    Dim mcCurrrowind As Integer


    ''' <summary>
    ''' CloseEditor on both grids commits any cell still being edited, so the checks below read the
    ''' values the user typed.
    ''' </summary>
    Private Sub ctx_PerformClick() Handles Me.RaiseCSave
        Try
            grVwldbankdetails.CloseEditor()
            grvwMFBankDetails.CloseEditor()
            If mcint = 3 Or mcint = 5 Or mcint = 1 Then
                Dim lnfocusrow As Integer = grVwldbankdetails.FocusedRowHandle
                ' Stops the save if the focused joint row is already "Y" as default and its type
                ' is not "M".
                If grVwldbankdetails.GetRowCellValue(lnfocusrow, "LEBAD_BENEF_ACCT_DEFAULT").ToString.Trim = "Y" And grVwldbankdetails.GetRowCellValue(lnfocusrow, "LEBAD_AD_TYPE").ToString.Trim <> "M" Then '-------Bank.stbdefault=TRUE
                    XtraMessageBox.Show("Bank A/c already marked as Default.")
                    Return
                End If

                ' Walks from the last row to the first so that deleting a row with a blank bank
                ' code does not shift the rows still to be visited.
                For Contr As Integer = grVwldbankdetails.RowCount - 1 To 0 Step -1
                    Dim lcbankcode As String = grVwldbankdetails.GetRowCellValue(Contr, "LEBAD_BENEF_BANK_CODE").ToString
                    Dim LCBANKACCTNO As String = grVwldbankdetails.GetRowCellValue(Contr, "LEBAD_BENEF_ACCT_NO").ToString.Trim
                    If lcbankcode = "" Then
                        grVwldbankdetails.DeleteRow(Contr)
                    End If
                    ' The account number is read before any delete, so it is checked even on a
                    ' deleted row; a 12-character number aborts the whole save.
                    If LCBANKACCTNO.Length > 11 Then
                        XtraMessageBox.Show("Invalid Bank Account No=" & LCBANKACCTNO)
                        Return
                    End If
                Next
            End If
            Dim focusrowmf As Integer = grvwMFBankDetails.FocusedRowHandle

            ' The focused row is checked only when the mutual fund grid has rows, because an empty
            ' grid has no valid focused row.
            If grvwMFBankDetails.RowCount > 0 Then
                If grvwMFBankDetails.GetRowCellValue(focusrowmf, "LEBAD_BENEF_ACCT_DEFAULT").ToString.Trim = "Y" And grvwMFBankDetails.GetRowCellValue(focusrowmf, "LEBAD_AD_TYPE").ToString.Trim <> "M" Then '-------Bank.stbdefault=TRUE
                    XtraMessageBox.Show("Mutual Fund Bank A/c already marked as Default.")
                    Return
                End If
            End If

            ' Each lookup check that fails ends the save before the confirmation prompt is shown.
            Call ch_validateall()
            If LD_Validatetextboxlookup(gLookupSource, MCINCODE) = False Then Exit Sub
            If LD_Validatetextboxlookup(gLookupSource, MCTRTY) = False Then Exit Sub
            Dim k As String = XtraMessageBox.Show("Are you sure to save data", "Joint Bank Account Detail - " + Me.Text, MessageBoxButtons.YesNoCancel)
            If k = vbYes Then
                Dim ictype As Integer
                Dim arraybankjoint As New ArrayList
                Dim arraybankdf As New ArrayList
                Dim xmlresult As String

                ' Maps SB to 1 and CA to 2; any other text, including blank, becomes 3.
                If Me.leldbankactype.Text = "SB" Then
                    ictype = 1
                ElseIf Me.leldbankactype.Text = "CA" Then
                    ictype = 2
                Else
                    ictype = 3
                End If

                ' The first entry names the operation, and every later entry is a NAME=value pair
                ' built from the form's editors and fields.
                With arraybankjoint
                    .Add("INSERTICDETAIL")
                    .Add("MSTATE= " + Pstate)
                    .Add("LEBAD_CLIENT_CODE=" + ctxtclientcode.Text.ToString.Trim)
                    .Add("MCCORRES=" & mccorres)
                    .Add("MCINCODE=" + MCINCODE)
                    .Add("MCTRTY=" + MCTRTY)
                    .Add("LEBAD_CORRES_OTH_DPID=" + strDPID)
                    .Add("LEBAD_BENEF_BANK_CODE=" & leldBankName.EditValue)
                    .Add("LEBAD_BENEF_BANK_NAME=" + leldBankName.Text.ToString.Trim)
                    .Add("LEBAD_BENEF_ACCT_NO=" + ctxtldbankacno.Text.ToString.Trim)
                    .Add("LEBAD_BENEF_ACCT_TYPE=" & ictype)
                    .Add("LEBAD_BENEF_ACCT_IFSC_CODE=" + ctxtldbrcode.Text.ToString.Trim)
                    .Add("LEBAD_BENEF_MICR_CODE=" + ctxtldbankmicr.Text.ToString.Trim)
                    .Add("LEBAD_BENEF_POA_FLAG=" + leldbankpoaflag.Text.ToString.Trim)
                    ' Sends 0 when no product is selected.
                    .Add("LEBAD_BNFRY_PROD_NEW_EXISTING=" & IIf(leldproddesc.EditValue = Nothing, 0, leldproddesc.EditValue))
                    .Add("LEBAD_BENEF_BANK_DEFAULT_MODE=" + leldbankdefaultmode.Text.ToString.Trim)
                    .Add("LEBAD_REL_ID=" + ctxtRelId.Text.ToString.Trim)
                    .Add("LEBAD_BENEF_BANK_NAME_ASPER_DATABASE=" + CtxtClientNameasprBank.Text.ToString.Trim)
                    .Add("LEBAD_CDSL_BANK_TYPE=" & lecdslBankactype.EditValue)
                    .Add("LEMAD_BENEF_MF_UPI_ID=" + ctxtldmbankupiid.Text.ToString.Trim)
                    .Add("LEMAD_UPI_OPTION=" & leOptofUPI.EditValue)
                End With
                ' The first two characters of the reply are the status, and the rest is a message
                ' shown in both cases. A reply shorter than two characters throws in Substring and
                ' is handled by the Catch.
                xmlresult = trnasactionxmlrcv("InsertUpdate.aspx", arraybankjoint, ServiceIPAddress, strUserBackenIP, strServerList(0), 1)
                Dim MCRESULT As String = xmlresult.Substring(0, 2)
                ' On failure the form stays in edit state and the default-bank request is not
                ' sent.
                If MCRESULT <> "OK" Then
                    XtraMessageBox.Show(xmlresult.Substring(2), "Joint Bank Account Detail - " + Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    XtraMessageBox.Show(xmlresult.Substring(2), "Joint Bank Account Detail - " + Me.Text, MessageBoxButtons.OK)
                End If
                ' The default-bank request runs only when the checkbox is ticked, and only after
                ' the detail save has already succeeded.
                If chkDefaultBankChange.CheckState = CheckState.Checked Then
                    ' LocateByValue returns a negative handle when no row holds 1. The save then
                    ' stops with a prompt, although the detail save above has already gone
                    ' through.
                    Dim SelectRow = grVwldbankdetails.LocateByValue("LEBAD_BENEF_ACCT_DEFAULT", Decimal.One)
                    If SelectRow < 0 Then
                        XtraMessageBox.Show("Please Mark Any one A/c as Default from Joint Bank A/c Details.", Me.Text)
                        Exit Sub
                    End If
                    If (grVwldbankdetails.GetRowCellValue(SelectRow, "LEBAD_BENEF_ACCT_DEFAULT") = 1) Then
                        With grVwldbankdetails
                            ' mccd becomes 1 if any row in the joint grid holds 1.
                            For i As Integer = 0 To .RowCount - 1
                                If (.GetRowCellValue(i, "LEBAD_BENEF_ACCT_DEFAULT") = 1) Then
                                    mccd = 1
                                End If
                            Next
                        End With
                    End If

                    With arraybankdf
                        .Add("INSERTICDETAIL")
                        .Add("MCCORRES=" & mccorres)
                        .Add("LEBAD_BENEF_ACCT_DEFAULT=" & mccd)
                    End With
                    xmlresult = trnasactionxmlrcv("UpdateDefaultBank.aspx", arraybankdf, ServiceIPAddress, strUserBackenIP, strServerList(0), 1)
                    Dim MCRESULT1 As String = xmlresult.Substring(0, 2)
                    If MCRESULT1 <> "OK" Then
                        XtraMessageBox.Show(xmlresult.Substring(2), "Joint Bank Account Detail - " + Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        XtraMessageBox.Show(xmlresult.Substring(2), "Joint Bank Account Detail - " + Me.Text, MessageBoxButtons.OK)
                    End If
                End If
                arraybankjoint.Clear()
                arraybankdf.Clear()
                ' bh_cancel runs first, so enabling the transmit checkbox afterwards overrides the
                ' disable that bh_cancel applies.
                Call bh_cancel()
                btnTransmitInLD.Enabled = True
                chkTransmittoDP.Enabled = True
            ElseIf k = vbNo Then
                Return
            ElseIf k = vbCancel Then
                Call bh_cancel()
            End If
            ' Reached only after the Yes or Cancel paths; the early returns and Exit Subs above
            ' skip it.
            Call bh_setbuttonstatus()
        Catch ex As Exception
            ex.Sending(Me)
        End Try
    End Sub

    ''' <summary>
    ''' In add or edit state, Escape asks before cancelling, and every other key is ignored while
    ''' the state stays "A" or "E".
    ''' </summary>
    Private Sub frmBankDetailMaster_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Select Case Pstate
                    Case "A", "E"
                        Dim k As String = XtraMessageBox.Show("Are you sure to cancel", "Cancel +" + Me.Text, MessageBoxButtons.YesNo)
                        If k = vbYes Then
                            Call bh_cancel()
                        End If
                End Select
            End If
            Select Case Pstate
                Case "A", "E"
                    Return
            End Select
            ' F1 opens the help topic that matches the selected tab page, with a general topic for
            ' any other page.
            If e.KeyCode = Keys.F1 Then
                Select Case Me.tabmain.SelectedTabPage.Name
                    Case "detail"
                        Help.ShowHelp(Me, Application.StartupPath + "\ProjectCCM.chm", HelpNavigator.TopicId, "13.1.4 (A) Bank Account Detail:")
                    Case "mutualfund"
                        Help.ShowHelp(Me, Application.StartupPath + "\ProjectCCM.chm", HelpNavigator.TopicId, "13.1.5 Mutual Fund A/c Details:")
                    Case "adddetail"
                        Help.ShowHelp(Me, Application.StartupPath + "\ProjectCCM.chm", HelpNavigator.TopicId, "13.1.4 (B) Additional Detail:")
                    Case Else
                        Help.ShowHelp(Me, Application.StartupPath + "\ProjectCCM.chm", HelpNavigator.TopicId, "13.1.4 Bank Account Detail:")
                End Select
            ElseIf e.KeyCode = Keys.P Then
                ' P and N move the record navigator, but only in browse state because of the
                ' return above.
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F10 Then
                ' The dialog is placed at half the form's width and height; for an 800 by 600 form
                ' it opens at point (400, 300).
                Using frm As New frmQuickSearch
                frm.SendToBack()
                frm.mcloption = "frmselectionbankacct" ' For Bank account selection on form
                frm.MdiParent = Nothing
                frm.StartPosition = FormStartPosition.Manual
                Dim x As Integer = CInt(Me.Width / 2)
                Dim y As Integer = CInt(Me.Height / 2)

                frm.Location = New Point(x, y)
                Dim result1 As DialogResult = frm.ShowDialog(Me)
                ' An empty client code from the dialog leaves the grid as it was.
                If frm.mcclientcode = "" Then Exit Sub
                bh_fillgrid(frm.mcclientcode)
                End Using
            End If
        Catch ex As Exception
            ex.Sending(Me)
        End Try
    End Sub

    ''' <summary>
    ''' Also raised by the toolbar's cancel event. It clears the editing state, makes both grids
    ''' read-only, disables every menu item tagged "E" and enables all other items.
    ''' </summary>
    Private Sub bh_cancel() Handles Me.RaiseCCancel
        Try
            Pstate = ""
            LdMenuToolbar.LD_EnableDisableToolBar(brMainMenu, "E")
            LdComFunc.LD_EnableChange(Me, False)
            grVwldbankdetails.OptionsBehavior.Editable = False
            grvwMFBankDetails.OptionsBehavior.Editable = False
            For Each item In brMainMenu.Items
                If item.Tag = "E" Then
                    item.enabled = False
                Else
                    item.enabled = True
                End If
            Next
            ' The navigator position is stored in mcCurrrowind before the grid is reloaded for
            ' mcclientcode.
            mcCurrrowind = Me.DNFillDisplay.Position
            Me.DNFillDisplay.Position = mcCurrrowind
            bh_fillgrid(mcclientcode)
            DNFillDisplay.Enabled = True
            btnTransmitInLD.Enabled = True
            chkTransmittoDP.Enabled = False
            chkDefaultBankChange.Enabled = False
            ' Clearing the checkbox means the next save skips the default-bank request unless the
            ' user ticks it again.
            chkDefaultBankChange.CheckState = CheckState.Unchecked
            btncdslverify.Enabled = False
            btnnsdlverify.Enabled = False
        Catch ex As Exception
            ex.Sending(Me)
        End Try
    End Sub
End Class
