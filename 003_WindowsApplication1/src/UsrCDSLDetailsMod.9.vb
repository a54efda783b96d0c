' Recomputes which parts of the CDSL details screen can be used whenever the customer sub-status
' lookup is validated. It reads the status lookup, the sub-status lookup and the product text box,
' then sets Enabled, Editable, Visibility and Checked on other controls. The handler runs several
' independent If blocks in a fixed order, so a later block overwrites what an earlier one set on
' the same control, as happens with the names grid view's Editable flag. It also reaches into
' shared objects in cls.Modals.UserVariables: it changes controls on other user-control instances
' and calls setCDSLGrids. Option Compare Text makes every string = and <> in this file
' case-insensitive, so "active/clo" matches "ACTIVE/CLO".
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Partial Public Class UsrCDSLDetailsMod
    Inherits XtraUserControl

#Region "Validating events"


#Region "lecdslcustsubstatus"
    ''' <summary>
    ''' Runs when the sub-status lookup is validated. It never sets e.Cancel, so it never keeps
    ''' focus in the lookup; it only adjusts other controls. Because it also reads the status and
    ''' product boxes, the result depends on what those hold at the moment the sub-status is
    ''' validated, not when they were edited.
    ''' </summary>
    Private Sub lecdslcustsubstatus_Validating(sender As Object, e As CancelEventArgs) Handles lecdslcustsubstatus.Validating
        ' Any exception thrown while reading or setting a control jumps straight to the Catch, so
        ' the blocks after the failing statement are skipped and the screen can be left partly
        ' updated.
        Try

            ' When the global employee id is blank, the handler returns before touching any
            ' control, and every enable and visibility state stays exactly as it was.
            If cls.Modals.UserVariables.gEmployeeId = "" Then Exit Sub

            ' A local alias for the same lookup control. It is read only in the first ElseIf
            ' below; the later blocks use the field lecdslcustsubstatus directly.
            Dim mlecdslcustsubstatus As LookUpEdit
            mlecdslcustsubstatus = lecdslcustsubstatus

            ' Status is matched on its trimmed display Text here, not on its EditValue key as in
            ' the last block. The IDLE/INAC branch only enables the clearing-member group and its
            ' three fields and disables nothing.
            If lecdslcuststatus.Text.Trim = "IDLE/INAC" Then
                grpcdslclearingmemberdetails.Enabled = True
                ntxtcdslclearingmembercorpid.Enabled = True
                ntxtcdslclearingmemberid.Enabled = True
                lecdslclearingmemberexchid.Enabled = True
            ElseIf (lecdslcuststatus.Text.Trim = "ACTIVE/CLO" And mlecdslcustsubstatus.Text.Trim = "NRI (NON-POA)") Or
                   (lecdslcuststatus.Text.Trim = cls.StringTable.GetText(1103545) And mlecdslcustsubstatus.Text.Trim = "NRI (NON-POA OTHERS)") Or
                   (lecdslcuststatus.Text.Trim = "ACTIVE/CLO" And mlecdslcustsubstatus.Text.Trim = "MINOR (NON-POA)") Or
                   (Trim(lecdslcuststatus.Text) = "ACTIVE/CLO" And Trim(mlecdslcustsubstatus.Text) = "MINOR (NON-POA OTHERS)") Then

                ' Each status/sub-status pair above is joined with And, and the pairs are joined
                ' with Or; the second pair compares status to a string-table entry instead of a
                ' literal. VB And/Or do not short-circuit, so every Trim and GetText call runs
                ' each time. Status "ACTIVE/CLO" with sub-status "MINOR (NON-POA)" reaches this
                ' branch, but "MINOR" alone does not, because the whole trimmed text must match.
                ' This line enables a field on the shared loUsrGenInfo control, not on this one,
                ' and nothing in this file disables it again.
                cls.Modals.UserVariables.loUsrGenInfo.ctxtcdslfirmnameforld.Enabled = True

                ' The product blocks further down run afterwards and set the view's Editable to
                ' False when the product is not in their list. For such a product, this branch
                ' leaves the grid container enabled but the view read-only.
                grConcdslboasnames.Enabled = True
                grvwcdslboasnames.OptionsBehavior.Editable = True
                ' Called only in this branch, after the names grid has been made editable, so the
                ' call sees the grid in that state.
                cls.Modals.UserVariables.setCDSLGrids(gcAddAll)
            Else
                ' Any status not matched above falls through to here. Because the two <> tests are
                ' joined with And, the three clearing-member fields are disabled only when the
                ' product is neither gcSF nor gcSF3B; for those two products the fields keep their
                ' current state. The group box itself is not disabled, only its three fields.
                If ntxtcdslproduct.Text.Trim <> gcSF And ntxtcdslproduct.Text.Trim <> gcSF3B Then
                    ntxtcdslclearingmembercorpid.Enabled = False
                    ntxtcdslclearingmemberid.Enabled = False
                    lecdslclearingmemberexchid.Enabled = False
                End If

            End If


            ' The trimmed product must equal, case-insensitively, one entry of this long list of
            ' string-table texts or gcSF/gcSF3B. The same list is repeated in a later block that
            ' decides the names grid view's final Editable value, so a change to this list usually
            ' needs the same change there.
            If ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233532) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383677) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233547) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901125) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233550) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1102963) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260349) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1980531) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260399) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2316475) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233733) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1103545) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233758) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233785) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260494) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260520) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2890979) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260525) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901132) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260551) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901139) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260556) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901146) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260584) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901153) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260610) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901160) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1244150) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2890972) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260699) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901167) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1533781) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901174) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383684) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383689) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541877) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(186748) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541845) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901181) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534684) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901188) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541882) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901195) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2316448) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1486900) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541860) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541850) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541855) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541833) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541821) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901202) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1543953) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2629452) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537014) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2316441) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537009) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901209) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541498) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2312793) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534696) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901218) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1548857) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901227) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534674) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901236) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534679) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901245) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1533793) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530803) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530798) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530793) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530869) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901254) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534406) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901263) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534119) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901272) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534599) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901281) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537193) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901290) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537188) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901299) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1546295) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901304) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1546203) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2629459) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537198) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901313) Or
               ntxtcdslproduct.Text.Trim = gcSF Or
               ntxtcdslproduct.Text.Trim = gcSF3B Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537342) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901324) Then
                ' A listed product only makes the grid view editable; the two guardian address
                ' checkboxes are left as they were.
                grvwcdslboasnames.OptionsBehavior.Editable = True
            Else
                ' These two checkboxes are only ever enabled in this file, never disabled. Once a
                ' non-listed product has been validated, they stay enabled through later
                ' validations.
                chknmguardiancorreadd.Enabled = True
                chknmguardianpermeadd.Enabled = True
                grvwcdslboasnames.OptionsBehavior.Editable = False
            End If

            ' The nominee section is fully recomputed each time: all six nominee and guardian
            ' groups end up either all disabled or all enabled. The four products tested here also
            ' appear in the long list above, and this product test takes precedence over the
            ' sub-status test that follows.
            If ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233733) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1103545) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233532) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383677) Then
                grpcdslnomineedetails.Enabled = False
                grpcdsl2ndNomineedet.Enabled = False
                grpcdsl3rdNomineedet.Enabled = False
                grpcdslnomineeguardian.Enabled = False
                grpcdsl2ndNmguardiandet.Enabled = False
                grpcdsl3rdNmguardiandet.Enabled = False
            ElseIf lecdslcustsubstatus.Text = cls.StringTable.GetText(2629468) Or
                   lecdslcustsubstatus.Text = cls.StringTable.GetText(2629549) Or
                   lecdslcustsubstatus.Text = cls.StringTable.GetText(2629630) Then
                ' Reached only when the product is not one of the four above. The sub-status is
                ' compared on its untrimmed Text, so leading or trailing spaces in the displayed
                ' text prevent a match and send the flow to the enabling branch.
                grpcdslnomineedetails.Enabled = False
                grpcdsl2ndNomineedet.Enabled = False
                grpcdsl3rdNomineedet.Enabled = False
                grpcdslnomineeguardian.Enabled = False
                grpcdsl2ndNmguardiandet.Enabled = False
                grpcdsl3rdNmguardiandet.Enabled = False
            Else
                ' Every other combination enables all six groups, including an empty product or an
                ' empty sub-status.
                grpcdslnomineedetails.Enabled = True
                grpcdsl2ndNomineedet.Enabled = True
                grpcdsl3rdNomineedet.Enabled = True
                grpcdslnomineeguardian.Enabled = True
                grpcdsl2ndNmguardiandet.Enabled = True
                grpcdsl3rdNmguardiandet.Enabled = True
            End If

            ' Repeats the product list from the earlier block and runs after it, so this block
            ' decides the grid view's final Editable flag. It also enables the grid container,
            ' which the earlier block does not.
            If ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233532) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383677) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233547) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901125) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233550) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1102963) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260349) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1980531) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260399) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2316475) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233733) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1103545) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233758) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1233785) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260494) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260520) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2890979) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260525) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901132) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260551) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901139) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260556) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901146) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260584) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901153) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260610) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901160) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1244150) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2890972) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1260699) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901167) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1533781) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901174) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383684) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1383689) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541877) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(186748) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541845) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901181) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534684) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901188) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541882) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901195) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2316448) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1486900) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541860) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541850) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541855) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541833) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541821) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901202) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1543953) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2629452) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537014) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2316441) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537009) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901209) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1541498) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2312793) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534696) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901218) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1548857) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901227) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534674) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901236) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534679) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901245) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1533793) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530803) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530798) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530793) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1530869) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901254) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534406) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901263) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534119) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901272) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1534599) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901281) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537193) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901290) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537188) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901299) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1546295) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901304) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1546203) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2629459) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537198) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901313) Or
               ntxtcdslproduct.Text.Trim = gcSF Or
               ntxtcdslproduct.Text.Trim = gcSF3B Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537342) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901324) Then
                grConcdslboasnames.Enabled = True
                grvwcdslboasnames.OptionsBehavior.Editable = True
            Else
                ' The container is left enabled here; only the view becomes read-only. Example:
                ' status "ACTIVE/CLO", sub-status "NRI (NON-POA)" and a product outside the list.
                ' The first block enabled the container and set Editable to True, and this branch
                ' sets Editable back to False.
                grvwcdslboasnames.OptionsBehavior.Editable = False
            End If

            ' These four products are the last four entries of the lists above. For them, the SMS
            ' checkbox on the shared loUsrCDSLDetails instance in UserVariables is cleared. For
            ' other products its value is left untouched; it is never set to True here.
            If ntxtcdslproduct.Text.Trim = gcSF Or
               ntxtcdslproduct.Text.Trim = gcSF3B Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(1537342) Or
               ntxtcdslproduct.Text.Trim = cls.StringTable.GetText(2901324) Then
                cls.Modals.UserVariables.loUsrCDSLDetails.chkcdslallwsms.Checked = False
            End If

            ' Shows the PMS layout group only when one of five status keys (EditValue 21, 24, 25,
            ' 29 or 30) is paired with a sub-status EditValue from that key's own list and a
            ' product from that key's own short list. Unlike the blocks above, the product Text is
            ' compared without Trim. Example: EditValue 29 with sub-status GetText(1534614) and
            ' product GetText(1383684) shows the group. The same status and sub-status with
            ' product GetText(1233532) hides it, because that product belongs to key 25's list.
            If (lecdslcuststatus.EditValue = 21 And
                (lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534629) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316283) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534604) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316294) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534649) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316305) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2104) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316316)) And
                (Me.ntxtcdslproduct.Text = cls.StringTable.GetText(38015) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1978057) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1233733) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1103545))) Or
               (lecdslcuststatus.EditValue = 24 And
                (lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534664) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316329) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534624) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316340) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534483) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316351) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1382025) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316362) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1541456) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316375) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1541746) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316386) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1541369) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316397) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1541383) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316408)) And
                (Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1233544) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1112883))) Or
               (lecdslcuststatus.EditValue = 25 And
                (lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534619) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316419) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534478) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316430) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1537373)) And
                (Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1233532) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1383677) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1537014) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(2316441))) Or
               (lecdslcuststatus.EditValue = 29 And
                (lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1534614) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316453)) And
                (Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1383684) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1383689))) Or
               (lecdslcuststatus.EditValue = 30 And
                (lecdslcustsubstatus.EditValue = cls.StringTable.GetText(1541552) Or
                 lecdslcustsubstatus.EditValue = cls.StringTable.GetText(2316464)) And
                (Me.ntxtcdslproduct.Text = cls.StringTable.GetText(1260399) Or
                 Me.ntxtcdslproduct.Text = cls.StringTable.GetText(2316475))) Then
                LayoutControlGrpPMS.Visibility = LayoutVisibility.Always
            Else
                ' Both branches assign Visibility, so the PMS group's state always reflects the
                ' latest validation rather than an earlier one.
                LayoutControlGrpPMS.Visibility = LayoutVisibility.Never
            End If

            ' Clears only the local alias; the lookup control itself is unaffected.
            mlecdslcustsubstatus = Nothing
        Catch ex As Exception
            ' The error is shown through cls.Modals.ShowErr with Nothing as the second argument
            ' and then swallowed, so validation still succeeds and focus can leave the lookup.
            cls.Modals.ShowErr(ex, Nothing)
        End Try

    End Sub
#End Region


#End Region

End Class
