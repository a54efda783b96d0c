Option Compare Text

Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works only through side effects on controls and outer variables; no value is assigned to the
    ''' function result, so a caller gets Nothing back.
    ''' </summary>
    Private Function MoveHolderDetails() As Object
        ' Guard: the first holder is ticked but the second and third first names are both blank
        ' after Trim, so nobody can be promoted. A whitespace-only name counts as blank. In that
        ' case only the message is shown and nothing is changed, not even the lsFH variables. And
        ' evaluates all three operands.
        If chkdeletefhholder.Checked = True And loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim = "" And loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Then
            ' Text and caption come from Global; the box offers only OK, and control then leaves
            ' the method with the form as it was.
            MessageBox.Show(Factory.ScriptHelpers.Chilkat.[Global].lcHolderMoveMessage, Factory.ScriptHelpers.Chilkat.[Global].lcHolderMoveCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            'Facility Holder
            lsFHTitle = loUsrCDSLDetails.cTxtcdsltitle.Text
            ' These values describe the current first holder and remain as set here only when no
            ' promoting branch runs below. Each promoting branch overwrites them with the second
            ' holder's values. The title is read from the CDSL details control, the rest from the
            ' general-info control.
            lsFHFirstName = loUsrGenInfo.ctxtGenfirstname.Text
            lsFHMiddleName = loUsrGenInfo.ctxtGenmiddlename.Text
            lsFHLastName = loUsrGenInfo.ctxtGenlastname.Text
            lsFHPan = loUsrGenInfo.ctxtGenpan.Text
            lsFHMobileNo = loUsrGenInfo.ctxtGenmobileno.Text
            lsFHEmail = loUsrGenInfo.ctxtGencorreemail.Text
            lsFHIsdNo = loUsrGenInfo.ctxtGenisdstdno.Text
            ' Parts are joined with single spaces and not trimmed, so a blank middle name leaves a
            ' double space: "A", "", "B" gives "A  B".
            ctxtfhname.Text = lsFHFirstName & " " & lsFHMiddleName & " " & lsFHLastName
            ' With three holders and the first holder ticked, the second holder moves to first and
            ' the third moves to second. Every copy into the first-holder fields must read the
            ' second-holder controls before those controls are overwritten from the third holder
            ' further down. In the reverse order the first slot would receive the third holder's
            ' data.
            ' A ticked third holder is not moved up. With the second holder ticked too, the check
            ' runs once more on the shifted slots, as in KRADetailsMove.
            For liPass As Integer = 1 To If(chkdeleteshholder.Checked = True, 2, 1)
            ' Trace with all three holders present, first and second ticked, third not. Pass 1
            ' takes this branch: second to first, third to second, third cleared. Pass 2 then
            ' finds the third first name blank and falls to the ElseIf. That promotes the former
            ' third holder to first and empties the second slot.
            If loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim <> "" And loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim <> "" And chkdeletefhholder.Checked = True And chkdeletethholder.Checked = False Then
                'This logic applies to sfh and if user wants to swap the FH and SH holder
                'Facility Holder
                lsFHTitle = loUsrCDSLDetails.ctxtcdslshtitle.Text
                lsFHFirstName = loUsrCDSLDetails.ctxtcdslshfirstname.Text
                lsFHMiddleName = loUsrCDSLDetails.ctxtcdslshmiddlename.Text
                lsFHLastName = loUsrCDSLDetails.ctxtcdslshlastname.Text
                ' PAN, mobile and email for the lsFH variables come from
                ' Properties.AccessibleDescription, not Text, while the general-info controls
                ' below receive Text. The remarks built from lsFH therefore carry whatever
                ' AccessibleDescription holds.
                lsFHPan = loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription
                lsFHMobileNo = loUsrCDSLDetails.ctxtcdslshmoboleno.Properties.AccessibleDescription
                lsFHEmail = loUsrCDSLDetails.ctxtcdslshemailid.Properties.AccessibleDescription
                lsFHIsdNo = loUsrCDSLDetails.ctxtshcdslisdno.Text
                ctxtfhname.Text = lsFHFirstName & " " & lsFHMiddleName & " " & lsFHLastName
                'Facility Holder
                loUsrGenInfo.leGenprefix.Text = loUsrCDSLDetails.ctxtcdslshtitle.Text
                ' All general-info first-holder controls take the second holder's current values.
                ' The CDSL first-holder controls get the same treatment further down, so both
                ' panels show the promoted person.
                loUsrGenInfo.ctxtGenfirstname.Text = loUsrCDSLDetails.ctxtcdslshfirstname.Text
                loUsrGenInfo.ctxtGenmiddlename.Text = loUsrCDSLDetails.ctxtcdslshmiddlename.Text
                loUsrGenInfo.ctxtGenlastname.Text = loUsrCDSLDetails.ctxtcdslshlastname.Text
                loUsrGenInfo.ctxtGenpan.Text = loUsrCDSLDetails.ctxtcdslshpannumber.Text
                loUsrGenInfo.ctxtGenmobileno.Text = loUsrCDSLDetails.ctxtcdslshmoboleno.Text
                loUsrGenInfo.ctxtGencorreemail.Text = loUsrCDSLDetails.ctxtcdslshemailid.Text
                loUsrGenInfo.ctxtGenisdstdno.Text = loUsrCDSLDetails.ctxtshcdslisdno.Text
                loUsrGenInfo.ddpgendob.Text = loUsrCDSLDetails.ddpcdslshdob.Text
                ' The second holder has a single address set, and it is written to both the
                ' correspondence and the permanent address in general info.
                loUsrGenInfo.ctxtGencorreline1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrGenInfo.ctxtGencorreline2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrGenInfo.ctxtGencorreline3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                ' Country receives the lookup's EditValue (its key) rather than its displayed
                ' Text, implicitly converted to a string. The permanent country below is filled
                ' the same way.
                loUsrGenInfo.ctxtGencorrecountry.Text = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrGenInfo.leGencorrestate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrGenInfo.ctxtGencorrecity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrGenInfo.ctxtGencorrepin.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                loUsrGenInfo.ctxtGenpermline1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrGenInfo.ctxtGenpermline2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrGenInfo.ctxtGenpermline3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrGenInfo.ctxtGenpermcountry.Text = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrGenInfo.leGenpermstate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrGenInfo.ctxtGenpermcity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrGenInfo.ctxtGenpermpin.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                ' The father or husband name is carried over from the second holder.
                loUsrGenInfo.ctxtGenfathername.Text = loUsrCDSLDetails.ctxtcdslshfatherhusband.Text
                ' Flag and prefix are blanked rather than copied, so the old first holder's
                ' selections are not left attached to the promoted person; both EditValue and Text
                ' are reset.
                loUsrGenInfo.leFatherSpouseFlag.EditValue = ""
                loUsrGenInfo.leFatherSpouseFlag.Text = ""
                loUsrGenInfo.leFatherSpousePrefix.EditValue = ""
                loUsrGenInfo.leFatherSpousePrefix.Text = ""
                ' On a second pass of the loop the remarks are rebuilt from scratch. Only the
                ' details of the final first holder then remain.
                lsHolderMoveRemarks = ""
                ' The remarks start with the promoted holder's title, names, PAN, mobile, email
                ' and ISD number, each followed by one space, taken from the lsFH values just set.
                lsHolderMoveRemarks = lsFHTitle & " " & lsFHFirstName & " " & lsFHMiddleName & " " & lsFHLastName & " " & lsFHPan & " " & lsFHMobileNo & " " & lsFHEmail & " " & lsFHIsdNo & " "
                ' Each slot adds lcDeleteText when its box is ticked, otherwise the literal
                ' "Transfer", then its reason and date. Example with only the first ticked: "...
                ' <lcDeleteText> r1 d1 Transfer r2 d2 Transfer r3 d3 <lcRemarksSuffix>".
                lsHolderMoveRemarks &= IIf(chkdeletefhholder.Checked, Factory.ScriptHelpers.Chilkat.[Global].lcDeleteText, "Transfer") & " " & ctxtreasonfstholder.Text & " " & ddpdateoffstholder.Text & " "
                lsHolderMoveRemarks &= IIf(chkdeleteshholder.Checked, Factory.ScriptHelpers.Chilkat.[Global].lcDeleteText, "Transfer") & " " & ctxtreason2ndhoolder.Text & " " & ddpdateof2ndholder.Text & " "
                lsHolderMoveRemarks &= IIf(chkdeletethholder.Checked, Factory.ScriptHelpers.Chilkat.[Global].lcDeleteText, "Transfer") & " " & ctxtreasonthholder.Text & " " & ddpdateofthirdholder.Text & " " & Factory.ScriptHelpers.Chilkat.[Global].lcRemarksSuffix
                ' For lookups both EditValue and Text are copied, so the key and the shown text of
                ' the first-holder slot both come from the second holder.
                loUsrCDSLDetails.ctxtcdsluidnumber.Text = loUsrCDSLDetails.ctxtcdslshUID.Text
                loUsrCDSLDetails.leUIDFlag.EditValue = loUsrCDSLDetails.leSHUIDFlag.EditValue
                loUsrCDSLDetails.leUIDFlag.Text = loUsrCDSLDetails.leSHUIDFlag.Text
                ' The second holder's single address fills the CDSL permanent address here and the
                ' correspondence address further down.
                loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrCDSLDetails.lecdslpermanentcountry.EditValue = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrCDSLDetails.lecdslpermanentcountry.Text = loUsrCDSLDetails.lecdslshcountry.Text
                loUsrCDSLDetails.ctxtcdslpermanentstate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrCDSLDetails.ctxtcdslpermanentcity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrCDSLDetails.ctxtcdslpermanentpin.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                loUsrCDSLDetails.ctxtcdslfatherhusbandname.Text = loUsrCDSLDetails.ctxtcdslshfatherhusband.Text
                loUsrCDSLDetails.ddpcdsldob.Text = loUsrCDSLDetails.ddpcdslshdob.Text
                loUsrCDSLDetails.ctxtcdslsuffix.Text = loUsrCDSLDetails.ctxtcdslshsuffix.Text
                loUsrCDSLDetails.lecdslaicode.EditValue = loUsrCDSLDetails.lecdslshaicode.EditValue
                loUsrCDSLDetails.lecdslaicode.Text = loUsrCDSLDetails.lecdslshaicode.Text
                loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue = loUsrCDSLDetails.leshcdslpanverificationcode.EditValue
                loUsrCDSLDetails.lefhcdslpanverificationcode.Text = loUsrCDSLDetails.leshcdslpanverificationcode.Text
                loUsrCDSLDetails.ctxtcdslcorraddress1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrCDSLDetails.ctxtcdslcorraddress2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrCDSLDetails.ctxtcdslcorraddress3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrCDSLDetails.lecdslcorrcountry.EditValue = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrCDSLDetails.lecdslcorrcountry.Text = loUsrCDSLDetails.lecdslshcountry.Text
                loUsrCDSLDetails.ctxtcdslcorrstate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrCDSLDetails.ctxtcdslcorrcity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrCDSLDetails.ctxtcdslcorrpincode.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                ' The correspondence telephone is filled from the second holder's mobile number.
                loUsrCDSLDetails.ctxtcdslcorrtelephone.Text = loUsrCDSLDetails.ctxtcdslshmoboleno.Text
                loUsrCDSLDetails.ctxtcdslcorremail.Text = loUsrCDSLDetails.ctxtcdslshemailid.Text
                loUsrCDSLDetails.ctxtcdslIsdNo1.Text = loUsrCDSLDetails.ctxtshcdslisdno.Text
                ' The second-slot display name switches to the third holder, matching the field
                ' shift that follows.
                ctxtshname.Text = loUsrCDSLDetails.ctxtcdslthfirstname.Text & " " & loUsrCDSLDetails.ctxtcdslthmiddlename.Text & " " & loUsrCDSLDetails.ctxtcdslthlastname.Text
                'Second Holder
                loUsrCDSLDetails.ctxtcdslshtitle.Text = loUsrCDSLDetails.cTxtcdslthtitle.Text
                loUsrCDSLDetails.ctxtcdslshsuffix.Text = loUsrCDSLDetails.ctxtcdslthsuffix.Text
                ' Each second-holder control now takes its third-holder counterpart. These reads
                ' must come before the third-holder block below clears the source controls;
                ' clearing first would leave the second slot empty.
                loUsrCDSLDetails.ctxtcdslshfirstname.Text = loUsrCDSLDetails.ctxtcdslthfirstname.Text
                loUsrCDSLDetails.ctxtcdslshmiddlename.Text = loUsrCDSLDetails.ctxtcdslthmiddlename.Text
                loUsrCDSLDetails.ctxtcdslshlastname.Text = loUsrCDSLDetails.ctxtcdslthlastname.Text
                loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = loUsrCDSLDetails.ctxtcdslthfatherhusband.Text
                loUsrCDSLDetails.ctxtcdslshpannumber.Text = loUsrCDSLDetails.ctxtcdslthpannumber.Text
                loUsrCDSLDetails.ddpcdslshdob.Text = loUsrCDSLDetails.ddpcdslthdob.Text
                ' EditValue and Text are copied for each lookup so key and display move together;
                ' the order of the two assignments varies between lookups.
                loUsrCDSLDetails.leshcdslpanverificationcode.EditValue = loUsrCDSLDetails.lethcdslpanverificationcode.EditValue
                loUsrCDSLDetails.leshcdslpanverificationcode.Text = loUsrCDSLDetails.lethcdslpanverificationcode.Text
                loUsrCDSLDetails.ctxtcdslshitcircleward.Text = loUsrCDSLDetails.ctxtcdslthitcircleward.Text
                loUsrCDSLDetails.lecdslshaicode.Text = loUsrCDSLDetails.lecdslthaicode.Text
                loUsrCDSLDetails.lecdslshaicode.EditValue = loUsrCDSLDetails.lecdslthaicode.EditValue
                loUsrCDSLDetails.ctxtcdslshaddress1.Text = loUsrCDSLDetails.ctxtcdslthaddress1.Text
                loUsrCDSLDetails.ctxtcdslshaddress2.Text = loUsrCDSLDetails.ctxtcdslthaddress2.Text
                loUsrCDSLDetails.ctxtcdslshaddress3.Text = loUsrCDSLDetails.ctxtcdslthaddress3.Text
                loUsrCDSLDetails.lecdslshcountry.Text = loUsrCDSLDetails.lecdslthcountry.Text
                loUsrCDSLDetails.lecdslshcountry.EditValue = loUsrCDSLDetails.lecdslthcountry.EditValue
                ' The pincode source is the control ntxtcdslthpincode; the target is
                ' ctxtcdslshpincode.
                loUsrCDSLDetails.ctxtcdslshpincode.Text = loUsrCDSLDetails.ntxtcdslthpincode.Text
                loUsrCDSLDetails.ctxtcdslshstate.Text = loUsrCDSLDetails.ctxtcdslthstate.Text
                loUsrCDSLDetails.ctxtcdslshcity.Text = loUsrCDSLDetails.ctxtcdslthcity.Text
                loUsrCDSLDetails.ctxtcdslshUID.Text = loUsrCDSLDetails.ctxtcdslthUID.Text
                loUsrCDSLDetails.leSHUIDFlag.EditValue = loUsrCDSLDetails.leTHUIDFlag.EditValue
                loUsrCDSLDetails.leSHUIDFlag.Text = loUsrCDSLDetails.leTHUIDFlag.Text
                loUsrCDSLDetails.ctxtshcdslisdno.Text = loUsrCDSLDetails.ctxtthcdslisdno.Text
                loUsrCDSLDetails.ctxtcdslshmoboleno.Text = loUsrCDSLDetails.ctxtcdslthmoboleno.Text
                loUsrCDSLDetails.ctxtcdslshemailid.Text = loUsrCDSLDetails.ctxtcdslthemailid.Text
                loUsrCDSLDetails.ctxtcdslshReasoncode.Text = loUsrCDSLDetails.ctxtcdslthReasoncode.Text
                'Third Holder
                ctxtthname.Text = ""
                ' The third slot is emptied after its data has moved up. A blank
                ' ctxtcdslthfirstname is what the second loop pass and the later second- and
                ' third-holder checks treat as no third holder.
                loUsrCDSLDetails.cTxtcdslthtitle.Text = ""
                loUsrCDSLDetails.ctxtcdslthsuffix.Text = ""
                loUsrCDSLDetails.ctxtcdslthfirstname.Text = ""
                loUsrCDSLDetails.ctxtcdslthmiddlename.Text = ""
                loUsrCDSLDetails.ctxtcdslthlastname.Text = ""
                loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = ""
                loUsrCDSLDetails.ctxtcdslthpannumber.Text = ""
                loUsrCDSLDetails.ddpcdslthdob.Text = ""
                loUsrCDSLDetails.lethcdslpanverificationcode.EditValue = ""
                loUsrCDSLDetails.lethcdslpanverificationcode.Text = ""
                loUsrCDSLDetails.ctxtcdslthitcircleward.Text = ""
                loUsrCDSLDetails.lecdslthaicode.Text = ""
                loUsrCDSLDetails.lecdslthaicode.EditValue = ""
                loUsrCDSLDetails.ctxtcdslthaddress1.Text = ""
                loUsrCDSLDetails.ctxtcdslthaddress2.Text = ""
                loUsrCDSLDetails.ctxtcdslthaddress3.Text = ""
                loUsrCDSLDetails.lecdslthcountry.Text = ""
                loUsrCDSLDetails.lecdslthcountry.EditValue = ""
                loUsrCDSLDetails.ntxtcdslthpincode.Text = ""
                loUsrCDSLDetails.ctxtcdslthstate.Text = ""
                loUsrCDSLDetails.ctxtcdslthcity.Text = ""
                loUsrCDSLDetails.ctxtcdslthUID.Text = ""
                loUsrCDSLDetails.leTHUIDFlag.Text = ""
                loUsrCDSLDetails.leTHUIDFlag.EditValue = ""
                loUsrCDSLDetails.ctxtthcdslisdno.Text = ""
                loUsrCDSLDetails.ctxtcdslthmoboleno.Text = ""
                loUsrCDSLDetails.ctxtcdslthemailid.Text = ""
                loUsrCDSLDetails.ctxtcdslthReasoncode.Text = ""
            ElseIf (loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Or chkdeletethholder.Checked = True) And loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim <> "" And chkdeletefhholder.Checked = True Then
                'Facility Holder
                lsFHTitle = loUsrCDSLDetails.ctxtcdslshtitle.Text
                ' Here only a second holder is present besides the first, or the third is ticked
                ' too (the third step below then clears it). The second holder is promoted, and its
                ' slot is emptied with nothing moving up into it. When only the third slot is
                ' filled and the second is blank, neither branch matches and the first holder
                ' stays in place.
                lsFHFirstName = loUsrCDSLDetails.ctxtcdslshfirstname.Text
                ' Trace with all three present and first and third ticked. The branch above is
                ' skipped because the third is ticked, so this one promotes the second and empties
                ' its slot. The closing third-holder check then clears the third slot.
                lsFHMiddleName = loUsrCDSLDetails.ctxtcdslshmiddlename.Text
                lsFHLastName = loUsrCDSLDetails.ctxtcdslshlastname.Text
                lsFHPan = loUsrCDSLDetails.ctxtcdslshpannumber.Properties.AccessibleDescription
                lsFHMobileNo = loUsrCDSLDetails.ctxtcdslshmoboleno.Properties.AccessibleDescription
                lsFHEmail = loUsrCDSLDetails.ctxtcdslshemailid.Properties.AccessibleDescription
                lsFHIsdNo = loUsrCDSLDetails.ctxtshcdslisdno.Text
                ctxtfhname.Text = lsFHFirstName & " " & lsFHMiddleName & " " & lsFHLastName
                'Facility Holder
                loUsrGenInfo.leGenprefix.Text = loUsrCDSLDetails.ctxtcdslshtitle.Text
                ' Same copy into general info as in the three-holder branch, reading the second
                ' holder before its slot is blanked below.
                loUsrGenInfo.ctxtGenfirstname.Text = loUsrCDSLDetails.ctxtcdslshfirstname.Text
                loUsrGenInfo.ctxtGenmiddlename.Text = loUsrCDSLDetails.ctxtcdslshmiddlename.Text
                loUsrGenInfo.ctxtGenlastname.Text = loUsrCDSLDetails.ctxtcdslshlastname.Text
                loUsrGenInfo.ctxtGenpan.Text = loUsrCDSLDetails.ctxtcdslshpannumber.Text
                loUsrGenInfo.ctxtGenmobileno.Text = loUsrCDSLDetails.ctxtcdslshmoboleno.Text
                loUsrGenInfo.ctxtGencorreemail.Text = loUsrCDSLDetails.ctxtcdslshemailid.Text
                loUsrGenInfo.ctxtGenisdstdno.Text = loUsrCDSLDetails.ctxtshcdslisdno.Text
                loUsrGenInfo.ddpgendob.Text = loUsrCDSLDetails.ddpcdslshdob.Text
                loUsrGenInfo.ctxtGencorreline1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrGenInfo.ctxtGencorreline2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrGenInfo.ctxtGencorreline3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrGenInfo.ctxtGencorrecountry.Text = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrGenInfo.leGencorrestate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrGenInfo.ctxtGencorrecity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrGenInfo.ctxtGencorrepin.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                loUsrGenInfo.ctxtGenpermline1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrGenInfo.ctxtGenpermline2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrGenInfo.ctxtGenpermline3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrGenInfo.ctxtGenpermcountry.Text = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrGenInfo.leGenpermstate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrGenInfo.ctxtGenpermcity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrGenInfo.ctxtGenpermpin.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                ' Unlike the three-holder branch, the father name is blanked here instead of
                ' copied from the second holder. The CDSL father or husband name below is blanked
                ' as well.
                loUsrGenInfo.ctxtGenfathername.Text = ""
                loUsrGenInfo.leFatherSpouseFlag.EditValue = ""
                loUsrGenInfo.leFatherSpouseFlag.Text = ""
                loUsrGenInfo.leFatherSpousePrefix.EditValue = ""
                loUsrGenInfo.leFatherSpousePrefix.Text = ""
                lsHolderMoveRemarks = ""
                lsHolderMoveRemarks = lsFHTitle & " " & lsFHFirstName & " " & lsFHMiddleName & " " & lsFHLastName & " " & lsFHPan & " " & lsFHMobileNo & " " & lsFHEmail & " " & lsFHIsdNo & " "
                lsHolderMoveRemarks &= IIf(chkdeletefhholder.Checked, Factory.ScriptHelpers.Chilkat.[Global].lcDeleteText, "Transfer") & " " & ctxtreasonfstholder.Text & " " & ddpdateoffstholder.Text & " "
                lsHolderMoveRemarks &= IIf(chkdeleteshholder.Checked, Factory.ScriptHelpers.Chilkat.[Global].lcDeleteText, "Transfer") & " " & ctxtreason2ndhoolder.Text & " " & ddpdateof2ndholder.Text & " "
                lsHolderMoveRemarks &= IIf(chkdeletethholder.Checked, Factory.ScriptHelpers.Chilkat.[Global].lcDeleteText, "Transfer") & " " & ctxtreasonthholder.Text & " " & ddpdateofthirdholder.Text & " " & Factory.ScriptHelpers.Chilkat.[Global].lcRemarksSuffix
                ' The CDSL first-holder slot takes the second holder's UID, addresses, contact
                ' data, DOB, suffix, code and verification lookups. The order differs from the
                ' branch above, but every read still precedes the second-slot clearing.
                loUsrCDSLDetails.ctxtcdsluidnumber.Text = loUsrCDSLDetails.ctxtcdslshUID.Text
                loUsrCDSLDetails.leUIDFlag.EditValue = loUsrCDSLDetails.leSHUIDFlag.EditValue
                loUsrCDSLDetails.leUIDFlag.Text = loUsrCDSLDetails.leSHUIDFlag.Text
                loUsrCDSLDetails.ctxtcdslpermanentaddr1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrCDSLDetails.ctxtcdslpermanentaddr2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrCDSLDetails.ctxtcdslpermanentaddr3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrCDSLDetails.lecdslpermanentcountry.EditValue = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrCDSLDetails.lecdslpermanentcountry.Text = loUsrCDSLDetails.lecdslshcountry.Text
                loUsrCDSLDetails.ctxtcdslpermanentstate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrCDSLDetails.ctxtcdslpermanentcity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrCDSLDetails.ctxtcdslpermanentpin.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                loUsrCDSLDetails.ctxtcdslcorraddress1.Text = loUsrCDSLDetails.ctxtcdslshaddress1.Text
                loUsrCDSLDetails.ctxtcdslcorraddress2.Text = loUsrCDSLDetails.ctxtcdslshaddress2.Text
                loUsrCDSLDetails.ctxtcdslcorraddress3.Text = loUsrCDSLDetails.ctxtcdslshaddress3.Text
                loUsrCDSLDetails.lecdslcorrcountry.EditValue = loUsrCDSLDetails.lecdslshcountry.EditValue
                loUsrCDSLDetails.lecdslcorrcountry.Text = loUsrCDSLDetails.lecdslshcountry.Text
                loUsrCDSLDetails.ctxtcdslcorrstate.Text = loUsrCDSLDetails.ctxtcdslshstate.Text
                loUsrCDSLDetails.ctxtcdslcorrcity.Text = loUsrCDSLDetails.ctxtcdslshcity.Text
                loUsrCDSLDetails.ctxtcdslcorrpincode.Text = loUsrCDSLDetails.ctxtcdslshpincode.Text
                loUsrCDSLDetails.ctxtcdslcorrtelephone.Text = loUsrCDSLDetails.ctxtcdslshmoboleno.Text
                loUsrCDSLDetails.ctxtcdslcorremail.Text = loUsrCDSLDetails.ctxtcdslshemailid.Text
                loUsrCDSLDetails.ctxtcdslIsdNo1.Text = loUsrCDSLDetails.ctxtshcdslisdno.Text
                ' Blanked to match the general-info father name above.
                loUsrCDSLDetails.ctxtcdslfatherhusbandname.Text = ""
                loUsrCDSLDetails.ddpcdsldob.Text = loUsrCDSLDetails.ddpcdslshdob.Text
                loUsrCDSLDetails.ctxtcdslsuffix.Text = loUsrCDSLDetails.ctxtcdslshsuffix.Text
                loUsrCDSLDetails.lecdslaicode.EditValue = loUsrCDSLDetails.lecdslshaicode.EditValue
                loUsrCDSLDetails.lecdslaicode.Text = loUsrCDSLDetails.lecdslshaicode.Text
                loUsrCDSLDetails.lefhcdslpanverificationcode.EditValue = loUsrCDSLDetails.leshcdslpanverificationcode.EditValue
                loUsrCDSLDetails.lefhcdslpanverificationcode.Text = loUsrCDSLDetails.leshcdslpanverificationcode.Text
                ' The second-slot display name is cleared because nothing moves into the second
                ' slot in this branch.
                ctxtshname.Text = ""
                'Second Holder
                loUsrCDSLDetails.ctxtcdslshtitle.Text = ""
                loUsrCDSLDetails.ctxtcdslshsuffix.Text = ""
                ' With the second first name blank, a second loop pass matches neither branch, and
                ' the second-holder checks after the loop skip this slot.
                loUsrCDSLDetails.ctxtcdslshfirstname.Text = ""
                loUsrCDSLDetails.ctxtcdslshmiddlename.Text = ""
                loUsrCDSLDetails.ctxtcdslshlastname.Text = ""
                loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = ""
                loUsrCDSLDetails.ctxtcdslshpannumber.Text = ""
                loUsrCDSLDetails.ddpcdslshdob.Text = ""
                loUsrCDSLDetails.leshcdslpanverificationcode.EditValue = ""
                loUsrCDSLDetails.leshcdslpanverificationcode.Text = ""
                loUsrCDSLDetails.ctxtcdslshitcircleward.Text = ""
                loUsrCDSLDetails.lecdslshaicode.Text = ""
                loUsrCDSLDetails.lecdslshaicode.EditValue = ""
                loUsrCDSLDetails.ctxtcdslshaddress1.Text = ""
                loUsrCDSLDetails.ctxtcdslshaddress2.Text = ""
                loUsrCDSLDetails.ctxtcdslshaddress3.Text = ""
                loUsrCDSLDetails.lecdslshcountry.Text = ""
                loUsrCDSLDetails.lecdslshcountry.EditValue = ""
                loUsrCDSLDetails.ctxtcdslshpincode.Text = ""
                loUsrCDSLDetails.ctxtcdslshstate.Text = ""
                loUsrCDSLDetails.ctxtcdslshcity.Text = ""
                loUsrCDSLDetails.ctxtcdslshUID.Text = ""
                loUsrCDSLDetails.leSHUIDFlag.Text = ""
                loUsrCDSLDetails.leSHUIDFlag.EditValue = ""
                loUsrCDSLDetails.ctxtshcdslisdno.Text = ""
                loUsrCDSLDetails.ctxtcdslshmoboleno.Text = ""
                loUsrCDSLDetails.ctxtcdslshReasoncode.Text = ""
                loUsrCDSLDetails.ctxtcdslshemailid.Text = ""
            End If
            Next
            ' Runs after the loop on whatever it left. With the first holder unticked the loop
            ' changes nothing. So with the second ticked and all three present, the third moves to
            ' second and its slot is cleared, and the final third-holder check then finds it
            ' blank.
            If loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim <> "" And loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim <> "" And chkdeleteshholder.CheckState = CheckState.Checked Then
                ctxtshname.Text = loUsrCDSLDetails.ctxtcdslthfirstname.Text & " " & loUsrCDSLDetails.ctxtcdslthmiddlename.Text & " " & loUsrCDSLDetails.ctxtcdslthlastname.Text
                'Second Holder
                loUsrCDSLDetails.ctxtcdslshtitle.Text = loUsrCDSLDetails.cTxtcdslthtitle.Text
                loUsrCDSLDetails.ctxtcdslshsuffix.Text = loUsrCDSLDetails.ctxtcdslthsuffix.Text
                ' As in the loop, every second-holder control reads its third-holder counterpart
                ' before the third slot is emptied below.
                loUsrCDSLDetails.ctxtcdslshfirstname.Text = loUsrCDSLDetails.ctxtcdslthfirstname.Text
                loUsrCDSLDetails.ctxtcdslshmiddlename.Text = loUsrCDSLDetails.ctxtcdslthmiddlename.Text
                loUsrCDSLDetails.ctxtcdslshlastname.Text = loUsrCDSLDetails.ctxtcdslthlastname.Text
                loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = loUsrCDSLDetails.ctxtcdslthfatherhusband.Text
                loUsrCDSLDetails.ctxtcdslshpannumber.Text = loUsrCDSLDetails.ctxtcdslthpannumber.Text
                loUsrCDSLDetails.ddpcdslshdob.Text = loUsrCDSLDetails.ddpcdslthdob.Text
                loUsrCDSLDetails.leshcdslpanverificationcode.EditValue = loUsrCDSLDetails.lethcdslpanverificationcode.EditValue
                loUsrCDSLDetails.leshcdslpanverificationcode.Text = loUsrCDSLDetails.lethcdslpanverificationcode.Text
                loUsrCDSLDetails.ctxtcdslshitcircleward.Text = loUsrCDSLDetails.ctxtcdslthitcircleward.Text
                loUsrCDSLDetails.lecdslshaicode.Text = loUsrCDSLDetails.lecdslthaicode.Text
                loUsrCDSLDetails.lecdslshaicode.EditValue = loUsrCDSLDetails.lecdslthaicode.EditValue
                loUsrCDSLDetails.ctxtcdslshaddress1.Text = loUsrCDSLDetails.ctxtcdslthaddress1.Text
                loUsrCDSLDetails.ctxtcdslshaddress2.Text = loUsrCDSLDetails.ctxtcdslthaddress2.Text
                loUsrCDSLDetails.ctxtcdslshaddress3.Text = loUsrCDSLDetails.ctxtcdslthaddress3.Text
                loUsrCDSLDetails.lecdslshcountry.Text = loUsrCDSLDetails.lecdslthcountry.Text
                loUsrCDSLDetails.lecdslshcountry.EditValue = loUsrCDSLDetails.lecdslthcountry.EditValue
                loUsrCDSLDetails.ctxtcdslshpincode.Text = loUsrCDSLDetails.ntxtcdslthpincode.Text
                loUsrCDSLDetails.ctxtcdslshstate.Text = loUsrCDSLDetails.ctxtcdslthstate.Text
                loUsrCDSLDetails.ctxtcdslshcity.Text = loUsrCDSLDetails.ctxtcdslthcity.Text
                loUsrCDSLDetails.ctxtcdslshUID.Text = loUsrCDSLDetails.ctxtcdslthUID.Text
                loUsrCDSLDetails.leSHUIDFlag.EditValue = loUsrCDSLDetails.leTHUIDFlag.EditValue
                loUsrCDSLDetails.leSHUIDFlag.Text = loUsrCDSLDetails.leTHUIDFlag.Text
                loUsrCDSLDetails.ctxtshcdslisdno.Text = loUsrCDSLDetails.ctxtthcdslisdno.Text
                loUsrCDSLDetails.ctxtcdslshmoboleno.Text = loUsrCDSLDetails.ctxtcdslthmoboleno.Text
                loUsrCDSLDetails.ctxtcdslshemailid.Text = loUsrCDSLDetails.ctxtcdslthemailid.Text
                loUsrCDSLDetails.ctxtcdslshReasoncode.Text = loUsrCDSLDetails.ctxtcdslthReasoncode.Text
                loUsrCDSLDetails.ctxtshcdslisdno.Text = loUsrCDSLDetails.ctxtthcdslisdno.Text
                'Third Holder
                ctxtthname.Text = ""
                ' Blank third fields mark the slot as empty for the check at the end.
                loUsrCDSLDetails.cTxtcdslthtitle.Text = ""
                loUsrCDSLDetails.ctxtcdslthsuffix.Text = ""
                loUsrCDSLDetails.ctxtcdslthfirstname.Text = ""
                loUsrCDSLDetails.ctxtcdslthmiddlename.Text = ""
                loUsrCDSLDetails.ctxtcdslthlastname.Text = ""
                loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = ""
                loUsrCDSLDetails.ctxtcdslthpannumber.Text = ""
                loUsrCDSLDetails.ddpcdslthdob.Text = ""
                loUsrCDSLDetails.lethcdslpanverificationcode.EditValue = ""
                loUsrCDSLDetails.lethcdslpanverificationcode.Text = ""
                loUsrCDSLDetails.ctxtcdslthitcircleward.Text = ""
                loUsrCDSLDetails.lecdslthaicode.Text = ""
                loUsrCDSLDetails.lecdslthaicode.EditValue = ""
                loUsrCDSLDetails.ctxtcdslthaddress1.Text = ""
                loUsrCDSLDetails.ctxtcdslthaddress2.Text = ""
                loUsrCDSLDetails.ctxtcdslthaddress3.Text = ""
                loUsrCDSLDetails.lecdslthcountry.Text = ""
                loUsrCDSLDetails.lecdslthcountry.EditValue = ""
                loUsrCDSLDetails.ntxtcdslthpincode.Text = ""
                loUsrCDSLDetails.ctxtcdslthstate.Text = ""
                loUsrCDSLDetails.ctxtcdslthcity.Text = ""
                loUsrCDSLDetails.ctxtcdslthUID.Text = ""
                loUsrCDSLDetails.leTHUIDFlag.Text = ""
                loUsrCDSLDetails.leTHUIDFlag.EditValue = ""
                loUsrCDSLDetails.ctxtthcdslisdno.Text = ""
                loUsrCDSLDetails.ctxtcdslthmoboleno.Text = ""
                loUsrCDSLDetails.ctxtcdslthemailid.Text = ""
                loUsrCDSLDetails.ctxtcdslthReasoncode.Text = ""
            ElseIf loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim <> "" And loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" And chkdeleteshholder.CheckState = CheckState.Checked Then
                ' The display name is cleared together with the second-holder fields.
                ctxtshname.Text = ""
                'Second Holder
                loUsrCDSLDetails.ctxtcdslshtitle.Text = ""
                loUsrCDSLDetails.ctxtcdslshsuffix.Text = ""
                loUsrCDSLDetails.ctxtcdslshfirstname.Text = ""
                loUsrCDSLDetails.ctxtcdslshmiddlename.Text = ""
                loUsrCDSLDetails.ctxtcdslshlastname.Text = ""
                loUsrCDSLDetails.ctxtcdslshfatherhusband.Text = ""
                loUsrCDSLDetails.ctxtcdslshpannumber.Text = ""
                loUsrCDSLDetails.ddpcdslshdob.Text = ""
                loUsrCDSLDetails.leshcdslpanverificationcode.EditValue = ""
                loUsrCDSLDetails.leshcdslpanverificationcode.Text = ""
                loUsrCDSLDetails.ctxtcdslshitcircleward.Text = ""
                loUsrCDSLDetails.lecdslshaicode.Text = ""
                loUsrCDSLDetails.lecdslshaicode.EditValue = ""
                loUsrCDSLDetails.ctxtcdslshaddress1.Text = ""
                loUsrCDSLDetails.ctxtcdslshaddress2.Text = ""
                loUsrCDSLDetails.ctxtcdslshaddress3.Text = ""
                loUsrCDSLDetails.lecdslshcountry.Text = ""
                loUsrCDSLDetails.lecdslshcountry.EditValue = ""
                loUsrCDSLDetails.ctxtcdslshpincode.Text = ""
                loUsrCDSLDetails.ctxtcdslshstate.Text = ""
                loUsrCDSLDetails.ctxtcdslshcity.Text = ""
                loUsrCDSLDetails.ctxtcdslshUID.Text = ""
                loUsrCDSLDetails.leSHUIDFlag.Text = ""
                loUsrCDSLDetails.leSHUIDFlag.EditValue = ""
                loUsrCDSLDetails.ctxtshcdslisdno.Text = ""
                loUsrCDSLDetails.ctxtcdslshmoboleno.Text = ""
                loUsrCDSLDetails.ctxtcdslshemailid.Text = ""
                loUsrCDSLDetails.ctxtcdslshReasoncode.Text = ""
            End If
            ' The last step clears a ticked third holder, judged by its current first name. If the
            ' third holder was already moved up and its slot emptied, the name is blank and
            ' nothing happens. Example: only the third ticked, all three present, so only the
            ' third slot is cleared.
            If loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim <> "" And chkdeletethholder.CheckState = CheckState.Checked Then
                'Third Holder
                ctxtthname.Text = ""
                ' ctxtthname and every third-holder field, including both EditValue and Text of
                ' its lookups, are reset to empty strings.
                loUsrCDSLDetails.cTxtcdslthtitle.Text = ""
                loUsrCDSLDetails.ctxtcdslthsuffix.Text = ""
                loUsrCDSLDetails.ctxtcdslthfirstname.Text = ""
                loUsrCDSLDetails.ctxtcdslthmiddlename.Text = ""
                loUsrCDSLDetails.ctxtcdslthlastname.Text = ""
                loUsrCDSLDetails.ctxtcdslthfatherhusband.Text = ""
                loUsrCDSLDetails.ctxtcdslthpannumber.Text = ""
                loUsrCDSLDetails.ddpcdslthdob.Text = ""
                loUsrCDSLDetails.lethcdslpanverificationcode.EditValue = ""
                loUsrCDSLDetails.lethcdslpanverificationcode.Text = ""
                loUsrCDSLDetails.ctxtcdslthitcircleward.Text = ""
                loUsrCDSLDetails.lecdslthaicode.Text = ""
                loUsrCDSLDetails.lecdslthaicode.EditValue = ""
                loUsrCDSLDetails.ctxtcdslthaddress1.Text = ""
                loUsrCDSLDetails.ctxtcdslthaddress2.Text = ""
                loUsrCDSLDetails.ctxtcdslthaddress3.Text = ""
                loUsrCDSLDetails.lecdslthcountry.Text = ""
                loUsrCDSLDetails.lecdslthcountry.EditValue = ""
                loUsrCDSLDetails.ntxtcdslthpincode.Text = ""
                loUsrCDSLDetails.ctxtcdslthstate.Text = ""
                loUsrCDSLDetails.ctxtcdslthcity.Text = ""
                loUsrCDSLDetails.ctxtcdslthUID.Text = ""
                loUsrCDSLDetails.leTHUIDFlag.Text = ""
                loUsrCDSLDetails.leTHUIDFlag.EditValue = ""
                loUsrCDSLDetails.ctxtthcdslisdno.Text = ""
                loUsrCDSLDetails.ctxtcdslthmoboleno.Text = ""
                loUsrCDSLDetails.ctxtcdslthemailid.Text = ""
                loUsrCDSLDetails.ctxtcdslthReasoncode.Text = ""
            End If
        End If

    End Function


End Class
