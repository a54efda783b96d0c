' Handles the Save and Edit toolbar actions on a form that edits client holder details across
' several panels (general, KRA, FATCA, CDSL). Edit first loads the client's holder record and
' refuses to unlock the form when its status column matches any of three lookup values. Otherwise
' it enables the panels and then narrows that by product code, account type and tax-payer reasons.
' Save runs the LDGuardianDet check before calling SaveHolderDetails. Option Compare Text makes
' every = and <> on strings here case-insensitive, so the lookup-value comparisons ignore letter
' case.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports LdSchil
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    Dim lotoolbar As LDToolBar
    Dim locommon As LDcommonFunctions
    Dim lc As TORVEDOR.clsClientMaster
    ''' <summary>
    ''' Friend, so other code in the assembly can read it; Save and Edit both assign it the same
    ''' lookup value (149407) before doing anything else.
    ''' </summary>
    Friend tabmakeredit As String
    ''' <summary>
    ''' Filled by each Edit click from LDfetchdata and kept on the form afterwards; only row 0 is
    ''' inspected here.
    ''' </summary>
    Dim dtcdslholderdata As DataTable

    Private Sub frmcdslholdermove_SaveClicked() Handles Me.SaveClicked
        Try
            Dim strmodname As String = ""
            ' Set before validation, so the flag is already assigned even when LDGuardianDet
            ' rejects the save.
            tabmakeredit = tabstrailervalidatedetails(149407)
            Logger.WriteLog(LogCategory.Informational, tabstrailervalidatedetails(2993418))

            Dim arrevtlist As New ArrayList
            ' A False result ends the save silently here; any message is left to LDGuardianDet,
            ' and SaveHolderDetails is not reached.
            If LDGuardianDet() = False Then
                Exit Sub
            End If

            Dim lsresult As Object = SaveHolderDetails()

        Catch ex As Exception
            ' Any exception from validation or saving is passed to LDException with this form
            ' instead of propagating out of the event handler.
            LDException(ex, Me)
        End Try
    End Sub
    Private Sub frmcdslholdermove_EditClicked() Handles Me.EditClicked
        Try

            ' Builds the statement text for the current client (ccomclno) and year; LDfetchdata
            ' then runs it for the same gnlYear.
            Dim strtkrechk As String = lc.getcdslholderdetails(glLoginId, 2, "", ccomclno, tabstrailervalidatedetails(5403), 0, gnlYear)

            dtcdslholderdata = LDfetchdata(strtkrechk, gnlYear)
            ' A Nothing table or zero rows skips the status check entirely and falls through to
            ' unlocking the form.
            If dtcdslholderdata IsNot Nothing Then

                If dtcdslholderdata.Rows.Count > 0 Then
                    ' Three blocking statuses, each with its own message; every branch exits
                    ' before any control is enabled, so the form stays read-only.
                    If dtcdslholderdata.Rows(0).Item(tabstrailervalidatedetails(2627361)).ToString = tabstrailervalidatedetails(1726680) Then
                        Dim lsdialogResult As System.Windows.Forms.DialogResult = LDMessageShow(tabstrailervalidatedetails(2993443), tabstrailervalidatedetails(131420), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Asterisk, Nothing)
                        Exit Sub
                    ElseIf dtcdslholderdata.Rows(0).Item(tabstrailervalidatedetails(2627361)).ToString = tabstrailervalidatedetails(1859349) Then
                        Dim lsdialogResult As System.Windows.Forms.DialogResult = LDMessageShow(tabstrailervalidatedetails(2993542), tabstrailervalidatedetails(131420), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Asterisk, Nothing)
                        Exit Sub
                    ElseIf dtcdslholderdata.Rows(0).Item(tabstrailervalidatedetails(2627361)).ToString = tabstrailervalidatedetails(1859366) Then
                        LDMessageShow(tabstrailervalidatedetails(2993663), tabstrailervalidatedetails(131420), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Asterisk, Nothing)
                        Exit Sub
                    End If

                End If
            End If
            ' Holder PAN-verify buttons are enabled while the nominee and guardian verify buttons
            ' are explicitly kept disabled below, even though LDSetControlsEnable later enables
            ' whole panels.
            loUsrCDSLDetails.btnshpanverify.Enabled = True
            loUsrCDSLDetails.btnthpanverify.Enabled = True
            loUsrGenInfo.Btngenepanverify.Enabled = True
            loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = True
            EnableDisablegrids(True)
            tabmakeredit = tabstrailervalidatedetails(149407)
            loUsrGenInfo.Btngenepanverify.Enabled = True
            loUsrCDSLDetails.btncdslnmguardianpanveri.Enabled = False
            loUsrCDSLDetails.btncdslnomineepanveri.Enabled = False
            loUsrCDSLDetails.btnGuardianpanverify.Enabled = False
            loUsrCDSLDetails.btnshpanverify.Enabled = True
            loUsrCDSLDetails.btnthpanverify.Enabled = True
            LDSetControlsEnable(loUsrGenInfo, True)
            LDSetControlsEnable(loUsrKRADetails, True)
            LDSetControlsEnable(loUsrFATCADet, True)
            LDSetControlsEnable(loUsrCDSLDetails, True)
            LDExecuteStatement(tabstrailervalidatedetails(1978546))
            LDExecuteStatement(tabstrailervalidatedetails(1978603))

            ' If the entity text matches neither value, the director grid keeps whatever
            ' editability the panel-wide enable gave it.
            If loUsrKRADetails.ctxtfhkraentity.Text = tabstrailervalidatedetails(135876) Then
                loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = False
            ElseIf loUsrKRADetails.ctxtfhkraentity.Text = tabstrailervalidatedetails(2134) Then
                loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = True
            End If

            lotoolbar.LD_EnableDisableToolBar(BarManagerdata, tabstrailervalidatedetails(71262))

            ' Matches on the trimmed text as a string, so " 36 " enables the flag but "036" does
            ' not, since "036" <> "36".
            Select Case loUsrCDSLDetails.ntxtcdslproduct.Text.ToString.Trim()
                Case "1", "9", "11", "36", "39", "57"
                    loUsrCDSLDetails.cmbcdslbsdaflag.Enabled = True
                Case Else
                    loUsrCDSLDetails.cmbcdslbsdaflag.Enabled = False
            End Select

            Dim accounttyp As Int64 = lnAccounttype
            ' Only odd account types 1, 3, 5 and 7 reach these nominee and clearing-member rules;
            ' for any other type these controls keep the state set by LDSetControlsEnable above.
            Select Case accounttyp
                Case 1, 3, 5, 7
                    ' Either product code or any of three sub-statuses locks all six nominee and
                    ' nominee-guardian groups together; otherwise all six are unlocked.
                    If loUsrCDSLDetails.ntxtcdslproduct.Text.Trim = tabstrailervalidatedetails(1233733) Or loUsrCDSLDetails.ntxtcdslproduct.Text.Trim = tabstrailervalidatedetails(1233532) _
                        Or loUsrCDSLDetails.lecdslcustsubstatus.Text = tabstrailervalidatedetails(2629468) Or loUsrCDSLDetails.lecdslcustsubstatus.Text = tabstrailervalidatedetails(2629549) Or loUsrCDSLDetails.lecdslcustsubstatus.Text = tabstrailervalidatedetails(2629630) Then
                        loUsrCDSLDetails.grpcdslnomineedetails.Enabled = False
                        loUsrCDSLDetails.grpcdsl2ndNomineedet.Enabled = False
                        loUsrCDSLDetails.grpcdsl3rdNomineedet.Enabled = False
                        loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = False
                        loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = False
                        loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = False
                    Else
                        loUsrCDSLDetails.grpcdslnomineedetails.Enabled = True
                        loUsrCDSLDetails.grpcdsl2ndNomineedet.Enabled = True
                        loUsrCDSLDetails.grpcdsl3rdNomineedet.Enabled = True
                        loUsrCDSLDetails.grpcdslnomineeguardian.Enabled = True
                        loUsrCDSLDetails.grpcdsl2ndNmguardiandet.Enabled = True
                        loUsrCDSLDetails.grpcdsl3rdNmguardiandet.Enabled = True
                    End If

                    ' The clearing-member fields and the names grid are editable only for one
                    ' product code and locked for every other.
                    If loUsrCDSLDetails.ntxtcdslproduct.Text.Trim <> tabstrailervalidatedetails(1537380) Then
                        loUsrCDSLDetails.lecdslclearingmemberexchid.Enabled = False
                        loUsrCDSLDetails.ntxtcdslclearingmembercorpid.Enabled = False
                        loUsrCDSLDetails.ntxtcdslclearingmemberid.Enabled = False
                        loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = False
                    Else
                        loUsrCDSLDetails.lecdslclearingmemberexchid.Enabled = True
                        loUsrCDSLDetails.ntxtcdslclearingmembercorpid.Enabled = True
                        loUsrCDSLDetails.ntxtcdslclearingmemberid.Enabled = True
                        loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = True
                    End If
            End Select


            ' Runs after the FATCA panel was enabled wholesale, so it can only turn remark boxes
            ' off; it never re-enables one. It must stay after the LDSetControlsEnable call or the
            ' panel enable would undo it.
            If gsremtrq = tabstrailervalidatedetails(2193) Then
                ' For each of the four reasons of the first, second and third holder, the matching
                ' remark box stays editable only when the reason text equals one lookup value
                ' (68902).
                If loUsrFATCADet.leTaxPayReason1.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay1remark.Enabled = False
                End If

                If loUsrFATCADet.leTaxPayReason2.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay2remark.Enabled = False
                End If

                If loUsrFATCADet.leTaxPayReason3.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay3remark.Enabled = False
                End If

                If loUsrFATCADet.leTaxPayReason4.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtFatcaTaxpay4remark.Enabled = False
                End If

                If loUsrFATCADet.leSHTaxPayReason1.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay1remark.Enabled = False
                End If

                If loUsrFATCADet.leSHTaxPayReason2.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay2remark.Enabled = False
                End If

                If loUsrFATCADet.leSHTaxPayReason3.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay3remark.Enabled = False
                End If

                If loUsrFATCADet.leSHTaxPayReason4.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtSHFatcaTaxpay4remark.Enabled = False
                End If
                If loUsrFATCADet.leTHTaxPayReason1.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay1remark.Enabled = False
                End If

                If loUsrFATCADet.leTHTaxPayReason2.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay2remark.Enabled = False
                End If

                If loUsrFATCADet.leTHTaxPayReason3.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay3remark.Enabled = False
                End If

                If loUsrFATCADet.leTHTaxPayReason4.Text.Trim <> tabstrailervalidatedetails(68902) Then
                    loUsrFATCADet.ctxtTHFatcaTaxpay4remark.Enabled = False
                End If
            End If
            ' Called last, after all enable and disable decisions are made.
            locommon.LD_EnableChange(Me, True)
        Catch ex As Exception
            ' Exceptions from fetching or control setup are reported through LDException; controls
            ' already changed before the failure stay as set.
            LDException(ex, Me)
        End Try
    End Sub


End Class
