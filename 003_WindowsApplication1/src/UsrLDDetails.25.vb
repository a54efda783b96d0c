' Validates the bank code typed on the bank-details control, then copies it and the related bank
' fields into row 0 of grVwldbankdetails and into matching fields on sibling controls reached
' through ModGlobals.ClientMaster. The single Validating handler does work only while
' ClientMaster.msMode is non-empty. It checks the code's length, fills the local grid, may copy
' the code to the loUsrCDSLDetails and loUsrNSDLDetails controls after a Yes/No prompt, mirrors
' the row into the multi-firm grid, and then picks a default mode for the company setting. Option
' Compare Text makes every string comparison here case-insensitive, including the Select Case on
' account type text and the checks against gaCompanyParams(16).
Option Compare Text

#Region "Imports"

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports CCMService.BL
Imports CCMService.Entity
Imports TORVEDOR

Imports System.ComponentModel
Imports System.Windows.Forms
#End Region

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl
#Enable Warning BC42301
#Region "Controls Validation Events"
    ''' <summary>
    ''' Runs when ctxtldbankmicrcode is validated; e.Cancel is never set, so a rejected code is
    ''' signalled only by the message box, the cleared text and the Focus call.
    ''' </summary>
    Private Sub ctxtldbankmicrcode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtldbankmicrcode.Validating
        ' With msMode empty the handler returns at once, so neither the grid nor any sibling
        ' control is touched.
        If ModGlobals.ClientMaster.msMode = "" Then Exit Sub
        Try
            ' Blank input skips the length rule; only a non-blank code shorter than 9 characters
            ' after trimming is rejected, e.g. "12345678" (8) is cleared while "123456789" passes.
            If ctxtldbankmicrcode.Text.Trim() <> "" Then
                If Len(ctxtldbankmicrcode.Text.Trim()) < 9 Then
                    Dim dlgRes As DialogResult = XtraMessageBox.Show(StringTable.GetText(1669471), StringTable.GetText(1669540))
                    ' After clearing, the later steps see an empty code: row 0 receives an empty
                    ' code cell, and the default-mode blocks fall to their final Else unless the
                    ' bank name matches.
                    ctxtldbankmicrcode.Text = ""
                    ctxtldbankmicrcode.Focus()
                End If
            End If
            ' The grid is filled only once a bank name is shown; without one, nothing else in the
            ' handler runs, even for a valid code.
            If leldbankname.Text <> "" Then
                Dim loGrid1 As GridView = grVwldbankdetails
                ' Refreshes the repository lookup for the selected firm before row 0 is written;
                ' leldfirmname.EditValue must not be Nothing here or ToString throws into the
                ' Catch.
                ModGlobals.ClientMaster.SetRepoGridLookupEdit(StringTable.GetText(1646503), leldfirmname.EditValue.ToString, StringTable.GetText(2134), "")
                ' The view is left editable after this handler returns.
                loGrid1.OptionsBehavior.Editable = True
                loGrid1.SetRowCellValue(0, StringTable.GetText(1437633), ctxtldbankmicrcode.Text)
                loGrid1.SetRowCellValue(0, StringTable.GetText(1538594), leldbankactype.Text)
                ' The code cell is derived from the bank code through GetIFCICode and is read back
                ' later for the NSDL copy and the default-mode checks.
                loGrid1.SetRowCellValue(0, StringTable.GetText(1538955), ModGlobals.ClientMaster.GetIFCICode(ctxtldbankmicrcode.Text))
                ' Maps the account type text to a number: 1, 2, 4 or 3 in case order. Text that
                ' matches no case leaves mnBankAccountType at its earlier value, and that old
                ' value is still written to this grid and, later, to the multi-firm grid.
                Select Case leldbankactype.Text
                    Case StringTable.GetText(1280219)
                        ModGlobals.ClientMaster.mnBankAccountType = 1
                    Case StringTable.GetText(1279793)
                        ModGlobals.ClientMaster.mnBankAccountType = 2
                    Case StringTable.GetText(1669571)
                        ModGlobals.ClientMaster.mnBankAccountType = 4
                    Case StringTable.GetText(1248416)
                        ModGlobals.ClientMaster.mnBankAccountType = 3
                End Select
                loGrid1.SetRowCellValue(0, StringTable.GetText(1539143), ModGlobals.ClientMaster.mnBankAccountType)
                ' Both branches reset the product to 0 with the same fixed text. When
                ' gaCompanyParams(16) differs from the table value, the reset happens only if a
                ' product is set; when it equals that value, only if no product is set.
                If ModGlobals.gaCompanyParams(16) <> StringTable.GetText(1099793) And leldbankproddesc.EditValue.ToString <> "" Then
                    loGrid1.SetRowCellValue(0, StringTable.GetText(1530402), 0)
                    loGrid1.SetRowCellValue(0, StringTable.GetText(1530215), StringTable.GetText(1647760))
                    leldbankproddesc.EditValue = 0
                    leldbankproddesc.Text = StringTable.GetText(1647760)

                ElseIf ModGlobals.gaCompanyParams(16) = StringTable.GetText(1099793) And (leldbankproddesc.EditValue.ToString = String.Empty) Then
                    loGrid1.SetRowCellValue(0, StringTable.GetText(1530402), 0)
                    loGrid1.SetRowCellValue(0, StringTable.GetText(1530215), StringTable.GetText(1647760))
                    leldbankproddesc.EditValue = 0
                    leldbankproddesc.Text = StringTable.GetText(1647760)

                End If
                ' A DBNull or blank cell receives a default value; an existing non-blank value is
                ' kept.
                If (IIf(IsDBNull(loGrid1.GetRowCellValue(0, StringTable.GetText(1539214))), "", loGrid1.GetRowCellValue(0, StringTable.GetText(1539214)).ToString.Trim()) = "") Then
                    loGrid1.SetRowCellValue(0, StringTable.GetText(1539214), StringTable.GetText(135876))
                End If

                ' loGrid1 is released here, so later writes to the same view go through
                ' grVwldbankdetails directly.
                loGrid1 = Nothing
                If ModGlobals.gaCompanyParams(16) = StringTable.GetText(970840) Then
                    ' Reads the code cell written at the GetIFCICode step above.
                    ModGlobals.ClientMaster.loUsrNSDLDetails.ctxtnsdlifsccode.Text = grVwldbankdetails.GetRowCellValue(0, StringTable.GetText(1538955)).ToString
                End If
                ' CallByName reads a property of sender.Text at run time, using a property name
                ' from the string table; the depository copy is offered only when it returns a
                ' non-empty string.
                If CallByName(sender.Text, StringTable.GetText(1366179), CallType.Get) <> "" Then
                    ' The copy is skipped only for that one setting combined with the matching
                    ' gsEntryMode; any other setting proceeds.
                    If ModGlobals.gaCompanyParams(16) <> StringTable.GetText(985802) Or (ModGlobals.gaCompanyParams(16) = StringTable.GetText(985802) And ModGlobals.gsEntryMode <> StringTable.GetText(1149475)) Then
                        ' Flags 3, 5 and 7 choose the targets below: 3 the loUsrCDSLDetails field,
                        ' 5 the loUsrNSDLDetails field, 7 both. Other values skip the prompt
                        ' entirely.
                        If ModGlobals.glDepositoryFlag = 3 Or ModGlobals.glDepositoryFlag = 5 Or ModGlobals.glDepositoryFlag = 7 Then
                            If XtraMessageBox.Show(StringTable.GetText(1669580), StringTable.GetText(1667318), MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                ' On Yes the loUsrCDSLDetails code field is cleared for every
                                ' flag, including 5, where that control's bank code is not
                                ' rewritten.
                                ModGlobals.ClientMaster.loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ""
                                If ModGlobals.glDepositoryFlag = 3 Then
                                    ModGlobals.ClientMaster.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ctxtldbankmicrcode.Text
                                    ' A failed ValidateEntry ends the handler, so the multi-firm
                                    ' copy and the default-mode steps do not run for this change.
                                    If Not ModGlobals.ClientMaster.ValidateEntry(StringTable.GetText(1669657), ModGlobals.ClientMaster.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text.Trim, StringTable.GetText(1401086), "", "") Then Exit Sub
                                ElseIf ModGlobals.glDepositoryFlag = 5 Then
                                    ModGlobals.ClientMaster.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = ctxtldbankmicrcode.Text
                                ElseIf ModGlobals.glDepositoryFlag = 7 Then
                                    ModGlobals.ClientMaster.loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ctxtldbankmicrcode.Text

                                    ModGlobals.ClientMaster.loUsrNSDLDetails.ctxtnsdlbankmicr.Text = ctxtldbankmicrcode.Text
                                End If
                            End If
                        End If
                    End If
                End If
                ' The multi-firm grid is mirrored only when multi-firm is on, already loaded, and
                ' the entry mode differs from the excluded one.
                If ModGlobals.gsMultiFirm = StringTable.GetText(2193) And ModGlobals.ClientMaster.mbMultiFirmLoaded And ModGlobals.gsEntryMode <> StringTable.GetText(1149475) Then
                    ' Each early exit in this block also skips the default-mode settings further
                    ' down, because they come after it in the same branch.
                    If Not ModGlobals.ClientMaster.mbMultiFirmAllowed Then
                        Exit Sub
                    End If
                    If ModGlobals.ClientMaster.loUsrMultiFirm.grVwMFJobbing.DataSource Is Nothing Then
                        Exit Sub
                    End If
                    Dim loGrid As GridView = ModGlobals.ClientMaster.loUsrMultiFirm.grVwMFBankDetails
                    ' The multi-firm product is reset before the DataSource check, so it is
                    ' cleared even when loGrid has no data to write to.
                    ModGlobals.ClientMaster.loUsrMultiFirm.ctxtMFbankmicr.Text = sender.Text
                    ModGlobals.ClientMaster.loUsrMultiFirm.leMFbankproduct.EditValue = 0
                    ModGlobals.ClientMaster.loUsrMultiFirm.leMFbankproduct.Text = StringTable.GetText(1647760)
                    If loGrid.DataSource Is Nothing Then
                        Exit Sub
                    End If
                    loGrid.SetRowCellValue(0, StringTable.GetText(1437779), leldbankname.Text)
                    loGrid.SetRowCellValue(0, StringTable.GetText(1437633), ModGlobals.ClientMaster.loUsrMultiFirm.ctxtMFbankmicr.Text)
                    ' The cheque print name is capped at 70 characters. A 75-character name keeps
                    ' its first 70 with trailing spaces removed; a name of 70 or fewer characters
                    ' after RTrim is stored without its trailing spaces.
                    If Len(RTrim(ctxtchqprintname.Text)) > 70 Then
                        loGrid.SetRowCellValue(0, StringTable.GetText(1538864), RTrim(ctxtchqprintname.Text.Substring(0, 70)))
                    Else
                        loGrid.SetRowCellValue(0, StringTable.GetText(1538864), RTrim(ctxtchqprintname.Text))
                    End If

                    loGrid.SetRowCellValue(0, StringTable.GetText(1530402), 0)
                    loGrid.SetRowCellValue(0, StringTable.GetText(1530215), StringTable.GetText(1647760))

                    ' An existing non-blank value in the multi-firm cell is kept; a blank one
                    ' takes the value from row 0 of the local grid, which was defaulted earlier.
                    If (loGrid.GetRowCellValue(0, StringTable.GetText(1539214))).ToString.Trim() = "" Then
                        loGrid.SetRowCellValue(0, StringTable.GetText(1539214), grVwldbankdetails.GetRowCellValue(0, StringTable.GetText(1539214)).ToString())
                    End If

                    loGrid.SetRowCellValue(0, StringTable.GetText(1538801), leldbankpoaflag.Text)
                    loGrid.SetRowCellValue(0, StringTable.GetText(1538594), leldbankactype.Text)
                    loGrid.SetRowCellValue(0, StringTable.GetText(1539143), ModGlobals.ClientMaster.mnBankAccountType)
                    loGrid.SetRowCellValue(0, StringTable.GetText(1539442), leldbankdefaultmode.Text)
                    ' Only that one msMode value sets the cell to 1; other modes leave it
                    ' unchanged.
                    If ModGlobals.ClientMaster.msMode = StringTable.GetText(135876) Then
                        loGrid.SetRowCellValue(0, StringTable.GetText(1539296), 1)
                    End If
                    ' A blank cell becomes 0; existing non-blank values stay.
                    If (loGrid.GetRowCellValue(0, StringTable.GetText(1539359))).ToString.Trim() = "" Then
                        loGrid.SetRowCellValue(0, StringTable.GetText(1539359), 0)
                    End If
                    loGrid.SetRowCellValue(0, StringTable.GetText(1539531), StringTable.GetText(2193))
                    loGrid = Nothing
                End If
                ' Each of the three blocks below handles one gaCompanyParams(16) value. Each sets
                ' the default mode in the editor's Text and EditValue and in row 0 together: the
                ' first mode for listed bank names, the second when a bank code is present, and
                ' the third otherwise. Nothing changes when the row's code cell is blank.
                If ModGlobals.gaCompanyParams(16) = StringTable.GetText(1186813) Then
                    If (grVwldbankdetails.GetRowCellValue(0, StringTable.GetText(1538955))).ToString.Trim() <> "" Then
                        ' The bank name is tested before the code, so a listed bank gets the first
                        ' mode even when a code is present.
                        If (leldbankname.EditValue.ToString.Trim() = StringTable.GetText(1669680)) Then
                            leldbankdefaultmode.Text = StringTable.GetText(1669689)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1669689)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1669689))

                        ElseIf ctxtldbankmicrcode.Text <> "" Then
                            leldbankdefaultmode.Text = StringTable.GetText(1669706)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1669706)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1669706))
                        Else
                            leldbankdefaultmode.Text = StringTable.GetText(1668618)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1668618)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1668618))
                        End If
                    End If
                End If

                If ModGlobals.gaCompanyParams(16) = StringTable.GetText(1400088) Then
                    If (grVwldbankdetails.GetRowCellValue(0, StringTable.GetText(1538955))).ToString.Trim() <> "" Then
                        ' This setting lists two bank names for the first mode instead of one.
                        If (leldbankname.EditValue.ToString.Trim() = StringTable.GetText(1669680) Or leldbankname.EditValue.ToString.Trim() = StringTable.GetText(1669715)) Then
                            leldbankdefaultmode.Text = StringTable.GetText(1669689)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1669689)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1669689))
                        ElseIf ctxtldbankmicrcode.Text <> "" Then
                            leldbankdefaultmode.Text = StringTable.GetText(1669706)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1669706)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1669706))
                        Else
                            leldbankdefaultmode.Text = StringTable.GetText(1668618)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1668618)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1668618))
                        End If
                    End If
                End If

                If ModGlobals.gaCompanyParams(16) = StringTable.GetText(1389223) Then
                    If (grVwldbankdetails.GetRowCellValue(0, StringTable.GetText(1538955))).ToString.Trim() <> "" Then
                        ' Same rule as the blocks above, with a different single bank name for the
                        ' first mode.
                        If (leldbankname.EditValue.ToString.Trim() = StringTable.GetText(1669724)) Then
                            leldbankdefaultmode.Text = StringTable.GetText(1669689)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1669689)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1669689))
                        ElseIf ctxtldbankmicrcode.Text <> "" Then
                            leldbankdefaultmode.Text = StringTable.GetText(1669706)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1669706)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1669706))
                        Else
                            leldbankdefaultmode.Text = StringTable.GetText(1668618)
                            leldbankdefaultmode.EditValue = StringTable.GetText(1668618)
                            grVwldbankdetails.SetRowCellValue(0, StringTable.GetText(1539442), StringTable.GetText(1668618))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors from any step are shown through ShowError instead of leaving the event;
            ' writes already made to the grids and sibling controls stay in place.
            ModGlobals.ShowError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
