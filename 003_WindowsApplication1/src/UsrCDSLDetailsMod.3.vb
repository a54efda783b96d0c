' Validates the CDSL customer status when the user leaves its lookup editor, and adjusts the other
' screen controls to match. Option Compare Text makes every `=` and `<>` string test here
' case-insensitive, so a status typed in a different case still matches the CCMString constants.
' The handler reads and writes controls on this control and on the holder form's general-info
' page, which it reaches through frmMain.loFrmHolderMov. For the closed and family-info statuses,
' it checks one character of the stored tax ID against the product or prefix. On a mismatch it
' clears that ID, switches to the general-info tab and focuses the ID field.
Option Compare Text
Imports DevExpress.Utils.Menu
Imports System.Data.SqlClient
Imports CCMService
Imports DevExpress.XtraReports.UI
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.Utils
Imports CCMService.Entity
Imports CCMService.Service
Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Events"

    Private Sub lecdslcuststatus_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lecdslcuststatus.Leave

        Dim strPan As String = ""
        If frmMain.loFrmHolderMov.AccountNo = "" Then Exit Sub
        cdslcuststatusleave(lecdslcuststatus.EditValue, e)

        ' The substatus caption slot is left empty here. The non-individual branch later repeats
        ' the call with CCMCaption.CDSLSubStatus filled in.
        frmMain.loFrmHolderMov.SetRepoGridLookupEdit(CCMCaption.DpIDClientID, "", CCMCaption.CDSLClienttransuserrefno, "")
        Try
            ' `And` evaluates both operands. The BO names grid becomes editable only for the free
            ' status combined with one of these two product values.
            If lecdslcuststatus.Text = CCMString.FreeType And (ntxtcdslproduct.Text.Trim = CCMString.CDSLOldProductType Or ntxtcdslproduct.Text.Trim = CCMString.CDSLProduct) Then
                grvwcdslboasnames.OptionsBehavior.Editable = True
            End If
            If lecdslcuststatus.Text = CCMString.FreeType Then
                lecdslcustsubstatus.EditValue = CCMString.RPPending
                lecdslcustsubstatus.Text = CCMString.FreeType
                Exit Sub
            ElseIf lecdslcuststatus.Text.Trim = CCMString.CDSLAccClosed Or lecdslcuststatus.Text.Trim = CCMString.CDSLSingleLegAccClosed Or lecdslcuststatus.Text.Trim = CCMString.CDSLAcctoteclose Then
                grvwcdslboasnames.OptionsBehavior.Editable = True

                frmMain.loFrmHolderMov.setCDSLGrids(CCMCaption.CDSLClosureReasoncode)
                ' Closure and minor status are kept apart. A checked minor flag is cleared and the
                ' guardian group is disabled.
                If frmMain.loFrmHolderMov.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                    frmMain.loFrmHolderMov.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
                    grpcdslguardiandetails.Enabled = False
                End If
                ' The tax ID character check runs only when the account type is 2 and the party
                ' type is not VdtPartyType.
                If frmMain.loFrmHolderMov.lnAccounttype = 2 Then
                    If frmMain.loFrmHolderMov.strtexst <> CCMString.VdtPartyType Then
                        ' Takes the fourth character, e.g. "D" from "ABCDE1234F". A stored value
                        ' under four characters prompts for a tax ID instead.
                        If CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription.Length < 4 Then
                            Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.NoPanGiven, CCMCaption.Confirm)
                            frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                            frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus()
                            Exit Sub
                        End If
                        ' The length check above ensures Substring(3, 1) has a fourth character to
                        ' read.
                        strPan = CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription.Substring(3, 1)
                        ' Each product group accepts a different set of characters: the first
                        ' group accepts JointI only, the second accepts JointA, JointF or JointT,
                        ' and the third accepts JointT only. A product outside these groups skips
                        ' straight to the prefix check.
                        If ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoIndia Or ntxtcdslproduct.Text.Trim = CCMString.CDSLSingleLegAccClosed Then
                            If strPan <> CCMString.JointI Then
                                Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.AllowedinJH2, CCMCaption.CheckPanNo)
                                frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                                ' Both the displayed text and the AccessibleDescription, which
                                ' holds the stored ID, are cleared. The next Leave therefore sees
                                ' a length of 0 and shows the NoPanGiven prompt.
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Text = ""
                                CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        ElseIf ntxtcdslproduct.Text.Trim = CCMString.CDSLDiscount Or ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoTrans Then
                            If strPan <> CCMString.JointA And strPan <> CCMString.JointF And strPan <> CCMString.JointT Then
                                Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.AllowedinJTiAFT, CCMCaption.CheckPanNo)
                                frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Text = ""
                                CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""

                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        ElseIf ntxtcdslproduct.Text.Trim = CCMString.CDSLCommon Or ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoPlus Then
                            If strPan <> CCMString.JointT Then
                                Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.AllowedinJT, CCMCaption.CheckPanNo)
                                frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Text = ""
                                CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        End If
                        ' The prefix check runs after the product check has passed. With the Munsi
                        ' prefix, the character must also equal JointP, so both rules have to
                        ' hold.
                        If frmMain.loFrmHolderMov.loUsrGenInfo.leGenprefix.Text = CCMString.Munsi Then
                            If strPan <> CCMString.JointP Then
                                Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.AllowedinJP, CCMCaption.CheckPanNo)
                                frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Text = ""
                                CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""
                                frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If

            ElseIf lecdslcuststatus.Text.Trim = CCMString.CDSLFamilyInfo Then


                ' For the VstrFusion account, a substatus that is already filled is replaced with
                ' the Amalgamation text and RPNApplicable value. A blank substatus is left as it
                ' is.
                If frmMain.loFrmHolderMov.AccountNo = CCMString.VstrFusion Then
                    If lecdslcustsubstatus.Text.Trim <> "" Then
                        lecdslcustsubstatus.Text = CCMString.Amalgamation
                        lecdslcustsubstatus.EditValue = CCMString.RPNApplicable
                    End If
                End If

                ' Only these four products open the grid and load closure reason codes under
                ' family info. All other products make the grid read-only.
                If ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoIndia Or ntxtcdslproduct.Text.Trim = CCMString.CDSLSingleLegAccClosed Or ntxtcdslproduct.Text.Trim = CCMString.CDSLDiscount Or ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoTrans Then
                    grvwcdslboasnames.OptionsBehavior.Editable = True
                    frmMain.loFrmHolderMov.setCDSLGrids(CCMCaption.CDSLClosureReasoncode)
                Else
                    grvwcdslboasnames.OptionsBehavior.Editable = False
                End If

                ' Three of these comparisons use the untrimmed Text. A product value with
                ' surrounding spaces would match only the trimmed comparisons.
                If ntxtcdslproduct.Text = CCMString.CDSLOtherProduct Or ntxtcdslproduct.Text.Trim = CCMString.CDSLOtherProductType Or ntxtcdslproduct.Text = CCMString.CDSLDepoIndia Or ntxtcdslproduct.Text.Trim = CCMString.CDSLSingleLegAccClosed Or ntxtcdslproduct.Text = CCMString.CDSLCommon Or ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoPlus Then
                    If frmMain.loFrmHolderMov.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                        frmMain.loFrmHolderMov.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked
                        grpcdslguardiandetails.Enabled = False
                    End If
                End If

                ' Unlike the closure branch, this check does not depend on lnAccounttype.
                If frmMain.loFrmHolderMov.strtexst <> CCMString.VdtPartyType Then

                    ' The stored ID must be exactly 10 characters long, so a 9-character value is
                    ' rejected.
                    If Not (CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription.Length = 10) Then
                        Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.NoPanGiven, CCMCaption.Confirm)
                        frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                        frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus()
                        Exit Sub
                    End If

                    ' The exact-length check guarantees that index 3 exists.
                    strPan = CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription.Substring(3, 1)
                    ' Family info has no JointT-only group. Products outside these two groups pass
                    ' without a character check.
                    If ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoIndia Or ntxtcdslproduct.Text.Trim = CCMString.CDSLSingleLegAccClosed Then
                        If strPan <> CCMString.JointI Then

                            DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.AllowedinJH2Family, CCMCaption.CheckPanNo)

                            ' A mismatch under family info also clears user-defined field 5. The
                            ' closure branch does not clear it.
                            ntxtcdsluserdifineddata5.Text = ""
                            frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                            frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Text = ""
                            CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""
                            ' Focus returns a Boolean, so Exit Sub runs only when focusing
                            ' succeeds. If focusing fails, control still reaches the end of the
                            ' Try block, because nothing follows in this branch.
                            If frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus Then
                                Exit Sub
                            End If
                        End If
                    ElseIf ntxtcdslproduct.Text.Trim = CCMString.CDSLDiscount Or ntxtcdslproduct.Text.Trim = CCMString.CDSLDepoTrans Then
                        If strPan <> CCMString.JointA And strPan <> CCMString.JointF And strPan <> CCMString.JointT Then
                            Dim ilMsg As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CCMMessage.AllowedinJTiAFTFamily, CCMCaption.CheckPanNo)
                            ntxtcdsluserdifineddata5.Text = ""
                            frmMain.loFrmHolderMov.tbcontrol.SelectedTabPage = frmMain.loFrmHolderMov.tbpagegeneralinfo
                            frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Text = ""
                            CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""
                            CType(frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Properties, RepositoryItemTextEdit).AccessibleDescription = ""
                            If frmMain.loFrmHolderMov.loUsrGenInfo.ctxtGenpan.Focus Then
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf lecdslcuststatus.Text.Trim = CCMString.CDSLNonIndividual Then
                ' The behaviour depends on parameter 16. When it equals CDSLNonIndividualCodes,
                ' the status routine runs a second time and the lookup is reset with the substatus
                ' caption. Otherwise the substatus editor is simply enabled.
                If frmMain.garrParameters(16) = CCMString.CDSLNonIndividualCodes Then
                    cdslcuststatusleave(sender, e)
                    frmMain.loFrmHolderMov.SetRepoGridLookupEdit(CCMCaption.DpIDClientID, CCMCaption.CDSLSubStatus, CCMCaption.CDSLClienttransuserrefno, "")

                Else
                    lecdslcustsubstatus.Enabled = True
                End If
                ' Both non-individual paths leave the names grid read-only.
                grvwcdslboasnames.OptionsBehavior.Editable = False
            Else
                ' Any other status makes the grid read-only and re-enables the guardian group
                ' while the minor flag is checked. This reverses what the closure branch does.
                grvwcdslboasnames.OptionsBehavior.Editable = False
                If frmMain.loFrmHolderMov.loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked Then
                    grpcdslguardiandetails.Enabled = True
                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
#End Region
End Class
