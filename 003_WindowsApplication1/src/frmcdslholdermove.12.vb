' Shifts account-holder details between the first, second and third holder places of the
' loUsrKRADetails and loUsrFATCADet controls when the form's holder delete boxes are ticked. The
' editors themselves carry all the state: apart from the loop counter nothing is kept in
' variables, and each test reads the names and values that earlier steps wrote. A move copies
' every listed field from one place to the place before it, and the highest place that was read is
' then emptied. The delete boxes are read but never changed, so a later call acts on the layout
' this one left.
Option Compare Text

Imports System.Data.OleDb
Imports ChilkatDotNet4
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports System.Timers
Imports DevExpress.XtraBars


Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Moves holder details up when a holder is deleted. Three separate checks run in order:
    ''' first-holder delete, then second, then third. Each check reads the form as the one before it
    ''' left it. A second or third holder counts as present only if that holder's trimmed
    ''' name-as-per-PAN text is not blank; no other field of the holder is looked at. Example with
    ''' three holders and both the first and second delete boxes ticked: the first check moves
    ''' holder 2 to place one and holder 3 to place two, then clears place three. Because the
    ''' second box is also ticked, the first check runs once more, finds the third name blank and
    ''' the second name filled, and moves place two into place one before clearing place two. The
    ''' former third holder is left alone in place one.
    ''' </summary>
    Sub KRADetailsMove()

        ' The pass count is 2 only when the second-holder delete box is ticked. The loop wraps
        ' only the first-holder check, so the second-holder and third-holder checks below run
        ' once. A second pass acts only if the first pass left a filled name in place two. Example
        ' with two holders and boxes one and two ticked: pass 1 takes the ElseIf, copies holder 2
        ' into place one and empties place two. Pass 2 then finds the second name blank and skips
        ' both branches.
        For liPass As Integer = 1 To If(chkdeleteshholder.Checked = True, 2, 1)
        ' Presence is tested after Trim, so a name made only of spaces counts as blank. When box
        ' one is ticked but the second name is blank, neither branch runs and place one keeps all
        ' its values, because nothing in this routine empties place one. This branch also needs
        ' box three unticked; with it ticked the ElseIf runs instead. And is used rather than
        ' AndAlso, so every operand is read on every pass.
        If chkdeletefhholder.Checked = True And chkdeletethholder.Checked = False And loUsrKRADetails.ctxtldthnameasperPAN.Text.Trim <> "" And loUsrKRADetails.ctxtldshnameasperPAN.Text.Trim <> "" Then
            'if 2nd & 3rd Holder are presents then copy the Second to First holder 
            loUsrKRADetails.ctxtfhkraadharno.Text = loUsrKRADetails.ctxtshkraadharno.Properties.AccessibleDescription
            ' From here to the place-one FATCA lines, place one is filled from place two, and only
            ' after that is place two overwritten from place three. The order matters. Run the
            ' other way round, place one would receive holder 3, and holder 2's values would be
            ' gone before they were read.
            loUsrKRADetails.ntxtfhkranetworth.Text = loUsrKRADetails.ntxtshkranetworth.Text
            loUsrKRADetails.ctxtfhkraregno.Text = loUsrKRADetails.ctxtshkraregno.Text
            loUsrKRADetails.ctxtfhkraoccupationother.Text = loUsrKRADetails.ctxtshkraotheroccup.Text
            loUsrKRADetails.ctxtfhkraIPVPersonname.Text = loUsrKRADetails.ctxtshkraIPVPersonname.Text
            loUsrKRADetails.ctxtfhkraIPVDesignation.Text = loUsrKRADetails.ctxtshkraIPVDesignation.Text
            loUsrKRADetails.ctxtfhkraIPVOrgname.Text = loUsrKRADetails.ctxtshkraIPVOrgname.Text
            loUsrKRADetails.ctxtfhkrapfrstateother.Text = loUsrKRADetails.ctxtshkrapfrstateother.Text

            ' Each lookup editor gets the source's EditValue and then its Text, in that order. The
            ' value and the shown text in place one therefore both come from holder 2 rather than
            ' one from each holder.
            loUsrKRADetails.lefhkraAnnualIncome.EditValue = loUsrKRADetails.leshkraannualincome.EditValue
            loUsrKRADetails.lefhkraAnnualIncome.Text = loUsrKRADetails.leshkraannualincome.Text
            loUsrKRADetails.lefhkracorraddresscountry.EditValue = loUsrKRADetails.leshkracorrcountry.EditValue
            loUsrKRADetails.lefhkracorraddresscountry.Text = loUsrKRADetails.leshkracorrcountry.Text
            loUsrKRADetails.lefhkracorraddressproof.EditValue = loUsrKRADetails.leshkracorraddproof.EditValue
            loUsrKRADetails.lefhkracorraddressproof.Text = loUsrKRADetails.leshkracorraddproof.Text
            loUsrKRADetails.ctxtfhkracorrrefid.Text = loUsrKRADetails.ctxtshkracorrrefid.Text
            loUsrKRADetails.lefhkraothernationality.EditValue = loUsrKRADetails.leshkraothernationality.EditValue
            loUsrKRADetails.lefhkracorraddressstate.EditValue = loUsrKRADetails.leshkracorrstate.EditValue

            loUsrKRADetails.lefhkracorraddressstate.Text = loUsrKRADetails.leshkracorrstate.Text

            loUsrKRADetails.lefhkraipvflag.EditValue = loUsrKRADetails.leshkraipvflag.EditValue
            loUsrKRADetails.lefhkraipvflag.Text = loUsrKRADetails.leshkraipvflag.Text


            loUsrKRADetails.lefhkradocsubmproof.EditValue = loUsrKRADetails.leshkradocsubproof.EditValue
            loUsrKRADetails.lefhkradocsubmproof.Text = loUsrKRADetails.leshkradocsubproof.Text


            loUsrKRADetails.lefhkraMaritalstatus.EditValue = loUsrKRADetails.leshkramaritalstatus.EditValue
            loUsrKRADetails.lefhkraMaritalstatus.Text = loUsrKRADetails.leshkramaritalstatus.Text

            loUsrKRADetails.lefhkranationality.EditValue = loUsrKRADetails.leshkranationality.EditValue
            loUsrKRADetails.lefhkranationality.Text = loUsrKRADetails.leshkranationality.Text

            loUsrKRADetails.lefhkraoccupation.EditValue = loUsrKRADetails.leshkraoccupation.EditValue
            loUsrKRADetails.lefhkraoccupation.Text = loUsrKRADetails.leshkraoccupation.Text

            ' PAN id, permanent address proof, residence proof and status, and the PAN copy and
            ' PAN exemption flags move together, so place one's PAN details describe holder 2. No
            ' PAN exemption category is copied into place one in this block.
            loUsrKRADetails.lefhkrapanID.EditValue = loUsrKRADetails.leshkrapanid.EditValue
            loUsrKRADetails.lefhkrapanID.Text = loUsrKRADetails.leshkrapanid.Text

            loUsrKRADetails.lefhkraPFRAddproof.EditValue = loUsrKRADetails.leshkrapfraddproof.EditValue
            loUsrKRADetails.lefhkraPFRAddproof.Text = loUsrKRADetails.leshkrapfraddproof.Text
            loUsrKRADetails.ctxtfhkraPFRrefid.Text = loUsrKRADetails.ctxtshkrapfrrefid.Text

            loUsrKRADetails.lefhkrapfrcountry.EditValue = loUsrKRADetails.leshkrapfrcountry.EditValue
            loUsrKRADetails.lefhkrapfrcountry.Text = loUsrKRADetails.leshkrapfrcountry.Text
            loUsrKRADetails.lefhkrapfrstate.EditValue = loUsrKRADetails.leshkrapfrstate.EditValue
            loUsrKRADetails.lefhkrapfrstate.Text = loUsrKRADetails.leshkrapfrstate.Text
            loUsrKRADetails.lefhkrapoliticalconn.EditValue = loUsrKRADetails.leshkrapoliticalconn.EditValue
            loUsrKRADetails.lefhkrapoliticalconn.Text = loUsrKRADetails.leshkrapoliticalconn.Text

            loUsrKRADetails.lefhkraresproof.EditValue = loUsrKRADetails.leshkraresproof.EditValue
            loUsrKRADetails.lefhkraresproof.Text = loUsrKRADetails.leshkraresproof.Text

            loUsrKRADetails.lefhkraresstatus.EditValue = loUsrKRADetails.leshkraresstatus.EditValue
            loUsrKRADetails.lefhkraresstatus.Text = loUsrKRADetails.leshkraresstatus.Text

            loUsrKRADetails.lefhkrapancopyattached.EditValue = loUsrKRADetails.leshkrapanattached.EditValue
            loUsrKRADetails.lefhkrapancopyattached.Text = loUsrKRADetails.lefhkrapancopyattached.Text

            loUsrKRADetails.lefhkrapanexempted.EditValue = loUsrKRADetails.leshkrapanexemp.EditValue
            loUsrKRADetails.lefhkrapanexempted.Text = loUsrKRADetails.leshkrapanexemp.Text

            ' Place of birth uses numbered editors, kra1 for place one and kra2 for place two,
            ' instead of the fh and sh parts used elsewhere. The CKYC numbers ctxtckycno1 to 3
            ' follow the same numbering.
            loUsrKRADetails.ctxtkra1PlaceofBirth.Text = loUsrKRADetails.ctxtkra2PlaceofBirth.Text

            loUsrKRADetails.ddpfhkraipvdate.Text = loUsrKRADetails.ddpfhkraipvdate.Text
            ' Place-one dates are copied through the DateTime property. The move from place three
            ' to place two further down copies the Text of its date editors instead, so the two
            ' halves of a move carry dates through different properties.
            loUsrKRADetails.ddpfhkraipvdate.DateTime = loUsrKRADetails.ddpshkraipvdate.DateTime
            loUsrKRADetails.ddpfhkranetworthdt.DateTime = loUsrKRADetails.ddpshkranetworthdt.DateTime
            loUsrKRADetails.ddpfhkracorrproofdt.DateTime = loUsrKRADetails.ddpshkracorraddproofdt.DateTime
            loUsrKRADetails.ddpfhkrapfrproofdt.DateTime = loUsrKRADetails.ddpshkrapfraddproofdt.DateTime

            ' Account holder type, central KYC account type, the Individual fields, risk category
            ' and the declaration fields have no fh part in their place-one names. These pairs
            ' show that the editors with no holder part in the name belong to place one.
            loUsrKRADetails.lekraAcHolderTypeFlag.EditValue = loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue
            loUsrKRADetails.lekraAcHolderTypeFlag.Text = loUsrKRADetails.leshkraAcHolderTypeFlag.Text
            loUsrKRADetails.leAcHolderType.EditValue = loUsrKRADetails.leshAcHolderType.EditValue
            loUsrKRADetails.leAcHolderType.Text = loUsrKRADetails.leshAcHolderType.Text
            loUsrKRADetails.leAcTypeCentralKyc.EditValue = loUsrKRADetails.leshAcTypeCentralKyc.EditValue
            loUsrKRADetails.leAcTypeCentralKyc.Text = loUsrKRADetails.leshAcTypeCentralKyc.Text
            'Individual
            loUsrKRADetails.leCountryofResidence.EditValue = loUsrKRADetails.leshCountryofResidence.EditValue
            loUsrKRADetails.leCountryofResidence.Text = loUsrKRADetails.leshCountryofResidence.Text

            loUsrKRADetails.leIdentificationType.EditValue = loUsrKRADetails.leshIdentificationType.EditValue
            loUsrKRADetails.leIdentificationType.Text = loUsrKRADetails.leshIdentificationType.Text
            loUsrKRADetails.ctxtTaxIdNumber.Text = loUsrKRADetails.ctxtshTaxIdNumber.Text
            loUsrKRADetails.leTINIssuingCountry.EditValue = loUsrKRADetails.leshTINIssuingCountry.EditValue
            loUsrKRADetails.leTINIssuingCountry.Text = loUsrKRADetails.leshTINIssuingCountry.Text


            ' Permanent and correspondence address types move with holder 2, next to the address
            ' proofs, countries and states copied above, so all of place one's address fields come
            ' from the same person.
            loUsrKRADetails.lePermanentAddressType.EditValue = loUsrKRADetails.leshPermanentAddressType.EditValue
            loUsrKRADetails.lePermanentAddressType.Text = loUsrKRADetails.leshPermanentAddressType.Text
            loUsrKRADetails.leCorrAddressType.EditValue = loUsrKRADetails.leshCorrAddressType.EditValue
            loUsrKRADetails.leCorrAddressType.Text = loUsrKRADetails.leshCorrAddressType.Text
            'End
            loUsrKRADetails.leRiskCategory.EditValue = loUsrKRADetails.leshRiskCategory.EditValue
            loUsrKRADetails.leRiskCategory.Text = loUsrKRADetails.leshRiskCategory.Text
            loUsrKRADetails.ctxtIPVBranch.Text = loUsrKRADetails.ctxtshIPVBranch.Text
            loUsrKRADetails.ctxtIPVEMPCode.Text = loUsrKRADetails.ctxtshIPVEMPCode.Text
            loUsrKRADetails.ddpkycDeclarationDate.DateTime = loUsrKRADetails.ddpshkycDeclarationDate.DateTime
            loUsrKRADetails.ctxtDeclarationplace.Text = loUsrKRADetails.ctxtshDeclarationplace.Text

            '************ CKYCR RELATED
            loUsrKRADetails.ctxtckycno1.Text = loUsrKRADetails.ctxtckycno2.Text
            ' The CKYC ID proof, EID and gender go with the CKYC number on the line above, so
            ' place one's central KYC identity is entirely holder 2's after the move.
            loUsrKRADetails.lefhckycidproof.EditValue = loUsrKRADetails.leshckycidproof.EditValue
            loUsrKRADetails.lefhckycidproof.Text = loUsrKRADetails.leshckycidproof.Text
            loUsrKRADetails.ctxtfhkraEID.Text = loUsrKRADetails.ctxtshkraEID.Text
            loUsrKRADetails.lefhkragender.EditValue = loUsrKRADetails.leshkragender.EditValue
            loUsrKRADetails.lefhkragender.Text = loUsrKRADetails.leshkragender.Text

            ' Holder 2's name as per PAN becomes place one's. No test in this routine reads place
            ' one's name; only the second and third names decide which branch runs, so place one's
            ' name never changes what moves.
            loUsrKRADetails.ctxtldnameasperPAN.Text = loUsrKRADetails.ctxtldshnameasperPAN.Text
            ' The first, middle and last name parts are copied separately from the full name
            ' above. Nothing here builds one from the others, so each part moves exactly as it was
            ' typed.
            loUsrKRADetails.ctxtfhfnameaspan.Text = loUsrKRADetails.ctxtshfnameaspan.Text
            loUsrKRADetails.ctxtfhmnameaspan.Text = loUsrKRADetails.ctxtshmnameaspan.Text
            loUsrKRADetails.ctxtfhlnameaspan.Text = loUsrKRADetails.ctxtshlnameaspan.Text
            loUsrKRADetails.ctxtfhRelId.Text = loUsrKRADetails.ctxtShRelId.Text
            loUsrKRADetails.ctxtfhkravid.Text = loUsrKRADetails.ctxtshkravid.Text
            ' Holder KRA status, RelId, the kravid field and the income date move with the person.
            ' Place one therefore shows holder 2's status rather than the status of the holder
            ' being deleted.
            loUsrKRADetails.ctxt1StHolderKrastatus.Text = loUsrKRADetails.ctxt2ndHolderKrastatus.Text
            loUsrKRADetails.ddpFHIncomedate.DateTime = loUsrKRADetails.ddpSHIncomedate.DateTime

            loUsrKRADetails.lefhkraupdatetype.EditValue = loUsrKRADetails.leshkraupdatetype.EditValue
            loUsrKRADetails.lefhkraupdatetype.Text = loUsrKRADetails.leshkraupdatetype.Text


            ' CheckState is copied rather than Checked, so a box in the indeterminate state keeps
            ' that state when it moves to place one.
            loUsrKRADetails.chkfhkracustomer.CheckState = loUsrKRADetails.chkshkracustomer.CheckState
            loUsrKRADetails.chkfhkramodified.CheckState = loUsrKRADetails.chkshkramodified.CheckState

            '*****FATCA****
            loUsrFATCADet.leFatcaIDProof1.EditValue = loUsrFATCADet.leFatcaSHIDProof1.EditValue
            ' Only the first-index FATCA fields on loUsrFATCADet move: ID proof, tax residence and
            ' taxpayer ID. These same three are the only FATCA fields this routine empties, so any
            ' other fields on that control stay where they are.
            loUsrFATCADet.leFatcaIDProof1.Text = loUsrFATCADet.leFatcaSHIDProof1.Text
            loUsrFATCADet.leFatcaTaxResidence1.EditValue = loUsrFATCADet.leFatcaSHTaxResidence1.EditValue
            loUsrFATCADet.leFatcaTaxResidence1.Text = loUsrFATCADet.leFatcaSHTaxResidence1.Text
            loUsrFATCADet.ctxtFatcaTaxPayID1.Text = loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text

            loUsrKRADetails.ctxtshkraadharno.Text = loUsrKRADetails.ctxtthkraadharno.Properties.AccessibleDescription
            ' With place one already filled, place two is now overwritten from place three, so
            ' holder 2's values survive only in place one. Place two also receives fields that
            ' place one was never given from holder 2, such as the father name, the phone and fax
            ' numbers and the correspondence other-state text.
            loUsrKRADetails.ntxtshkranetworth.Text = loUsrKRADetails.ntxtthkranetworth.Text
            loUsrKRADetails.ctxtshkraregno.Text = loUsrKRADetails.ctxtthkraregno.Text
            loUsrKRADetails.ctxtshkraotheroccup.Text = loUsrKRADetails.ctxtthkraotheroccupation.Text
            ' Father name and the ISD, STD, residence, mobile, office and fax numbers are copied
            ' only between places two and three. The place-one copy above has no line for any of
            ' them.
            loUsrKRADetails.ctxtshkrafathername.Text = loUsrKRADetails.ctxtthkrafathername.Text
            loUsrKRADetails.ctxtshkraisdno.Text = loUsrKRADetails.ctxtthkraisdno.Text
            loUsrKRADetails.ctxtshkrastdno.Text = loUsrKRADetails.ctxtthkrastdno.Text
            loUsrKRADetails.ctxtshkraresno.Text = loUsrKRADetails.ctxtthkraresidence.Text
            loUsrKRADetails.ctxtshkramobile.Text = loUsrKRADetails.ctxtthkramobile.Text
            loUsrKRADetails.ctxtshkraofficeno.Text = loUsrKRADetails.ctxtthkraofficeno.Text
            loUsrKRADetails.ctxtshkrafax.Text = loUsrKRADetails.ctxtthkrafaxno.Text

            loUsrKRADetails.ctxtshkraIPVPersonname.Text = loUsrKRADetails.ctxtthkraIPVPersonname.Text
            loUsrKRADetails.ctxtshkraIPVDesignation.Text = loUsrKRADetails.ctxtthkraIPVDesignation.Text
            loUsrKRADetails.ctxtshkraIPVOrgname.Text = loUsrKRADetails.ctxtthkraIPVOrgname.Text
            loUsrKRADetails.ctxtshkracorrstateother.Text = loUsrKRADetails.ctxtthkracorrstateother.Text
            loUsrKRADetails.ctxtshkrapfrstateother.Text = loUsrKRADetails.ctxtthkrapfrstateother.Text


            loUsrKRADetails.leshkraannualincome.EditValue = loUsrKRADetails.lethkraannualincome.EditValue
            loUsrKRADetails.leshkraannualincome.Text = loUsrKRADetails.lethkraannualincome.Text
            loUsrKRADetails.leshkracorrcountry.EditValue = loUsrKRADetails.lethkracorrcountry.EditValue
            loUsrKRADetails.leshkracorrcountry.Text = loUsrKRADetails.lethkracorrcountry.Text
            loUsrKRADetails.leshkracorraddproof.EditValue = loUsrKRADetails.lethkracorraddproof.EditValue
            loUsrKRADetails.leshkracorraddproof.Text = loUsrKRADetails.lethkracorraddproof.Text
            loUsrKRADetails.ctxtshkracorrrefid.Text = loUsrKRADetails.ctxtthkracorrrefid.Text
            loUsrKRADetails.leshkracorrstate.EditValue = loUsrKRADetails.lethkracorrstate.EditValue
            loUsrKRADetails.leshkracorrstate.Text = loUsrKRADetails.lethkracorrstate.Text

            loUsrKRADetails.leshkraipvflag.EditValue = loUsrKRADetails.lethkraipvflag.EditValue
            loUsrKRADetails.leshkraipvflag.Text = loUsrKRADetails.lethkraipvflag.Text

            loUsrKRADetails.leshkradocsubproof.EditValue = loUsrKRADetails.lethkradocsubproof.EditValue
            loUsrKRADetails.leshkradocsubproof.Text = loUsrKRADetails.lethkradocsubproof.Text
            loUsrKRADetails.leshkramaritalstatus.EditValue = loUsrKRADetails.lethkramaritalstatus.EditValue
            loUsrKRADetails.leshkramaritalstatus.Text = loUsrKRADetails.lethkramaritalstatus.Text
            loUsrKRADetails.leshkranationality.EditValue = loUsrKRADetails.lethkranationality.EditValue
            loUsrKRADetails.leshkranationality.Text = loUsrKRADetails.lethkranationality.Text
            loUsrKRADetails.leshkraoccupation.EditValue = loUsrKRADetails.lethkraoccupation.EditValue
            loUsrKRADetails.leshkraoccupation.Text = loUsrKRADetails.lethkraoccupation.Text
            ' The PAN exemption category moves from place three to place two here, although the
            ' place-one copy above carries none. This value follows a holder only while it moves
            ' between places two and three.
            loUsrKRADetails.leshkrapanexmpcatg.EditValue = loUsrKRADetails.lethkrapanexmpcateg.EditValue
            loUsrKRADetails.leshkrapanexmpcatg.Text = loUsrKRADetails.lethkrapanexmpcateg.Text
            loUsrKRADetails.leshkrapanid.EditValue = loUsrKRADetails.lethkrapanid.EditValue
            loUsrKRADetails.leshkrapanid.Text = loUsrKRADetails.lethkrapanid.Text

            loUsrKRADetails.leshkrapfraddproof.EditValue = loUsrKRADetails.lethkrapfraddproof.EditValue
            loUsrKRADetails.leshkrapfraddproof.Text = loUsrKRADetails.lethkrapfraddproof.Text
            loUsrKRADetails.ctxtshkrapfrrefid.Text = loUsrKRADetails.ctxtthkrapfrrefid.Text
            loUsrKRADetails.leshkrapfrcountry.EditValue = loUsrKRADetails.lethkrapfrcountry.EditValue
            loUsrKRADetails.leshkrapfrcountry.Text = loUsrKRADetails.lethkrapfrcountry.Text
            loUsrKRADetails.leshkrapfrstate.EditValue = loUsrKRADetails.lethkrapfrstate.EditValue
            loUsrKRADetails.leshkrapfrstate.Text = loUsrKRADetails.lethkrapfrstate.Text
            loUsrKRADetails.leshkrapoliticalconn.EditValue = loUsrKRADetails.lethkrapoliticalconn.EditValue
            loUsrKRADetails.leshkrapoliticalconn.Text = loUsrKRADetails.lethkrapoliticalconn.Text
            loUsrKRADetails.leshkraresproof.EditValue = loUsrKRADetails.lethkraresproof.EditValue
            loUsrKRADetails.leshkraresproof.Text = loUsrKRADetails.lethkraresproof.Text
            loUsrKRADetails.leshkraresstatus.EditValue = loUsrKRADetails.lethkraresstatus.EditValue
            loUsrKRADetails.leshkraresstatus.Text = loUsrKRADetails.lethkraresstatus.Text
            loUsrKRADetails.leshkrapanattached.EditValue = loUsrKRADetails.lethkrapancopyattached.EditValue
            loUsrKRADetails.leshkrapanattached.Text = loUsrKRADetails.leshkrapanattached.Text
            loUsrKRADetails.leshkrapanexemp.EditValue = loUsrKRADetails.lethkrapanexempted.EditValue
            loUsrKRADetails.leshkrapanexemp.Text = loUsrKRADetails.lethkrapanexempted.Text
            loUsrKRADetails.leshkragender.EditValue = loUsrKRADetails.lethkragender.EditValue
            loUsrKRADetails.leshkraothernationality.EditValue = loUsrKRADetails.lethkraothernationality.EditValue
            ' Place-two dates take place three's Text rather than its DateTime, unlike the
            ' place-one dates above. The declaration date a few lines on is the exception in this
            ' half and goes through DateTime.
            loUsrKRADetails.ddpshkraipvdate.Text = loUsrKRADetails.ddpthkraipvdt.Text

            loUsrKRADetails.ddpshkranetworthdt.Text = loUsrKRADetails.ddpthkranetworthdt.Text
            loUsrKRADetails.ddpshkracorraddproofdt.Text = loUsrKRADetails.ddpthkracorraddproofdt.Text
            loUsrKRADetails.ddpshkrapfraddproofdt.Text = loUsrKRADetails.ddpthkrapfraddproofdt.Text

            loUsrKRADetails.ctxtkra2PlaceofBirth.Text = loUsrKRADetails.ctxtkra3PlaceofBirth.Text
            loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue = loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue
            loUsrKRADetails.leshkraAcHolderTypeFlag.Text = loUsrKRADetails.lethkraAcHolderTypeFlag.Text
            loUsrKRADetails.leshAcHolderType.EditValue = loUsrKRADetails.lethAcHolderType.EditValue
            loUsrKRADetails.leshAcHolderType.Text = loUsrKRADetails.lethAcHolderType.Text

            loUsrKRADetails.leshAcTypeCentralKyc.EditValue = loUsrKRADetails.lethAcTypeCentralKyc.EditValue
            loUsrKRADetails.leshAcTypeCentralKyc.Text = loUsrKRADetails.lethAcTypeCentralKyc.Text
            ' Father/spouse flag and prefix and the country of incorporation move only from place
            ' three to place two. Place one has no such copy in this routine, so holder 2's values
            ' for these fields are overwritten here and kept nowhere.
            loUsrKRADetails.leshFatherSpouseFlag.EditValue = loUsrKRADetails.lethFatherSpouseFlag.EditValue
            loUsrKRADetails.leshFatherSpouseFlag.Text = loUsrKRADetails.lethFatherSpouseFlag.Text

            loUsrKRADetails.leshFatherSpousePrefix.EditValue = loUsrKRADetails.lethFatherSpousePrefix.EditValue
            loUsrKRADetails.leshFatherSpousePrefix.Text = loUsrKRADetails.lethFatherSpousePrefix.Text

            loUsrKRADetails.leshCountryofIncorporation.EditValue = loUsrKRADetails.lethCountryofIncorporation.EditValue
            loUsrKRADetails.leshCountryofIncorporation.Text = loUsrKRADetails.lethCountryofIncorporation.Text
            loUsrKRADetails.leshCountryofResidence.EditValue = loUsrKRADetails.lethCountryofResidence.EditValue
            loUsrKRADetails.leshCountryofResidence.Text = loUsrKRADetails.lethCountryofResidence.Text

            loUsrKRADetails.leshIdentificationType.EditValue = loUsrKRADetails.lethIdentificationType.EditValue
            loUsrKRADetails.leshIdentificationType.Text = loUsrKRADetails.lethIdentificationType.Text
            loUsrKRADetails.ctxtshTaxIdNumber.Text = loUsrKRADetails.ctxtthTaxIdNumber.Text
            loUsrKRADetails.leshTINIssuingCountry.EditValue = loUsrKRADetails.lethTINIssuingCountry.EditValue
            loUsrKRADetails.leshTINIssuingCountry.Text = loUsrKRADetails.lethTINIssuingCountry.Text


            loUsrKRADetails.leshPermanentAddressType.EditValue = loUsrKRADetails.lethPermanentAddressType.EditValue
            loUsrKRADetails.leshPermanentAddressType.Text = loUsrKRADetails.lethPermanentAddressType.Text
            loUsrKRADetails.leshCorrAddressType.EditValue = loUsrKRADetails.lethCorrAddressType.EditValue
            loUsrKRADetails.leshCorrAddressType.Text = loUsrKRADetails.lethCorrAddressType.Text
            'End
            loUsrKRADetails.leshRiskCategory.EditValue = loUsrKRADetails.lethRiskCategory.EditValue
            loUsrKRADetails.leshRiskCategory.Text = loUsrKRADetails.lethRiskCategory.Text
            loUsrKRADetails.ctxtshIPVBranch.Text = loUsrKRADetails.ctxtthIPVBranch.Text
            loUsrKRADetails.ctxtshIPVEMPCode.Text = loUsrKRADetails.ctxtthIPVEMPCode.Text
            loUsrKRADetails.ddpshkycDeclarationDate.DateTime = loUsrKRADetails.ddpthkycDeclarationDate.DateTime
            loUsrKRADetails.ctxtshDeclarationplace.Text = loUsrKRADetails.ctxtthDeclarationplace.Text

            ' The mother name is likewise copied only between places two and three; place one
            ' never receives it in this routine.
            loUsrKRADetails.ctxtshGenmothername.Text = loUsrKRADetails.ctxtthGenmothername.Text

            loUsrKRADetails.ctxtckycno2.Text = loUsrKRADetails.ctxtckycno3.Text
            loUsrKRADetails.leshckycidproof.EditValue = loUsrKRADetails.lethckycidproof.EditValue
            loUsrKRADetails.leshckycidproof.Text = loUsrKRADetails.lethckycidproof.Text
            loUsrKRADetails.ctxtshkraEID.Text = loUsrKRADetails.ctxtthkraEID.Text

            ' After this line place two's name is holder 3's. The second loop pass and the
            ' second-holder check both test this field, and that is how they see a filled place
            ' two after the first move.
            loUsrKRADetails.ctxtldshnameasperPAN.Text = loUsrKRADetails.ctxtldthnameasperPAN.Text
            loUsrKRADetails.ctxtshfnameaspan.Text = loUsrKRADetails.ctxtthfnameaspan.Text
            loUsrKRADetails.ctxtshmnameaspan.Text = loUsrKRADetails.ctxtthmnameaspan.Text
            loUsrKRADetails.ctxtshlnameaspan.Text = loUsrKRADetails.ctxtthlnameaspan.Text
            loUsrKRADetails.ctxtShRelId.Text = loUsrKRADetails.ctxtThRelId.Text
            loUsrKRADetails.ctxtshkravid.Text = loUsrKRADetails.ctxtthkravid.Text
            loUsrKRADetails.ctxt2ndHolderKrastatus.Text = loUsrKRADetails.ctxt3rdHolderKrastatus.Text
            loUsrKRADetails.ddpSHIncomedate.Text = loUsrKRADetails.ddpTHIncomedate.Text

            loUsrKRADetails.leshkraupdatetype.EditValue = loUsrKRADetails.lethkraupdatetype.EditValue
            loUsrKRADetails.leshkraupdatetype.Text = loUsrKRADetails.lethkraupdatetype.Text

            loUsrKRADetails.chkshkracustomer.CheckState = loUsrKRADetails.chkthkracustomer.CheckState
            loUsrKRADetails.chkshkramodified.CheckState = loUsrKRADetails.chkthkramodified.CheckState

            '*****FATCA****
            loUsrFATCADet.leFatcaSHIDProof1.EditValue = loUsrFATCADet.leFatcaTHIDProof1.EditValue
            loUsrFATCADet.leFatcaSHIDProof1.Text = loUsrFATCADet.leFatcaTHIDProof1.Text
            loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = loUsrFATCADet.leFatcaTHTaxResidence1.EditValue
            loUsrFATCADet.leFatcaSHTaxResidence1.Text = loUsrFATCADet.leFatcaTHTaxResidence1.Text

            loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text

            ' Place three is emptied only after both copies, so holder 3's values already sit in
            ' place two. Its name is emptied further down, and a blank third name makes every
            ' later test in this routine treat place three as absent.
            loUsrKRADetails.ctxtthkraadharno.Text = ""
            loUsrKRADetails.ntxtthkranetworth.Text = ""
            loUsrKRADetails.ctxtthkraregno.Text = ""
            loUsrKRADetails.ctxtthkraotheroccupation.Text = ""
            loUsrKRADetails.ctxtthkrafathername.Text = ""
            loUsrKRADetails.ctxtthkraisdno.Text = ""
            loUsrKRADetails.ctxtthkrastdno.Text = ""
            loUsrKRADetails.ctxtthkraresidence.Text = ""
            loUsrKRADetails.ctxtthkramobile.Text = ""
            loUsrKRADetails.ctxtthkraofficeno.Text = ""
            loUsrKRADetails.ctxtthkrafaxno.Text = ""

            loUsrKRADetails.ctxtthkraIPVPersonname.Text = ""
            loUsrKRADetails.ctxtthkraIPVDesignation.Text = ""
            loUsrKRADetails.ctxtthkraIPVOrgname.Text = ""
            loUsrKRADetails.ctxtthkracorrstateother.Text = ""
            loUsrKRADetails.ctxtthkrapfrstateother.Text = ""


            ' Lookups are emptied by setting both EditValue and Text to an empty string rather
            ' than Nothing. Setting both means neither the value nor the shown text keeps holder
            ' 3's entry.
            loUsrKRADetails.lethkraannualincome.EditValue = ""
            loUsrKRADetails.lethkraannualincome.Text = ""
            loUsrKRADetails.lethkracorrcountry.EditValue = ""
            loUsrKRADetails.lethkracorrcountry.Text = ""

            loUsrKRADetails.lethkracorraddproof.EditValue = ""
            loUsrKRADetails.lethkracorraddproof.Text = ""
            loUsrKRADetails.ctxtthkracorrrefid.Text = ""

            loUsrKRADetails.lethkracorrstate.EditValue = ""
            loUsrKRADetails.lethkracorrstate.Text = ""
            loUsrKRADetails.lethkraipvflag.EditValue = ""
            loUsrKRADetails.lethkraipvflag.Text = ""

            loUsrKRADetails.lethkradocsubproof.EditValue = ""
            loUsrKRADetails.lethkradocsubproof.Text = ""
            loUsrKRADetails.lethkramaritalstatus.EditValue = ""
            loUsrKRADetails.lethkramaritalstatus.Text = ""

            loUsrKRADetails.lethkranationality.EditValue = ""
            loUsrKRADetails.lethkranationality.Text = ""
            loUsrKRADetails.lethkraoccupation.EditValue = ""
            loUsrKRADetails.lethkraoccupation.Text = ""

            loUsrKRADetails.lethkrapanexmpcateg.EditValue = ""
            loUsrKRADetails.lethkrapanexmpcateg.Text = ""
            loUsrKRADetails.lethkrapanid.EditValue = ""
            loUsrKRADetails.lethkrapanid.Text = ""

            loUsrKRADetails.lethkrapfraddproof.EditValue = ""
            loUsrKRADetails.lethkrapfraddproof.Text = ""
            loUsrKRADetails.ctxtthkrapfrrefid.Text = ""
            loUsrKRADetails.lethkrapfrcountry.EditValue = ""
            loUsrKRADetails.lethkrapfrcountry.Text = ""
            loUsrKRADetails.lethkrapfrstate.EditValue = ""
            loUsrKRADetails.lethkrapfrstate.Text = ""
            loUsrKRADetails.lethkrapoliticalconn.EditValue = ""

            loUsrKRADetails.lethkraresproof.EditValue = ""
            loUsrKRADetails.lethkraresproof.Text = ""
            loUsrKRADetails.lethkraresstatus.EditValue = ""
            loUsrKRADetails.lethkraresstatus.Text = ""
            loUsrKRADetails.lethkrapancopyattached.EditValue = ""
            loUsrKRADetails.lethkrapancopyattached.Text = ""
            loUsrKRADetails.lethkrapanexempted.EditValue = ""
            loUsrKRADetails.lethkrapanexempted.Text = ""

            loUsrKRADetails.lethkragender.EditValue = ""
            loUsrKRADetails.lethkragender.Text = ""
            loUsrKRADetails.lethkraothernationality.EditValue = ""
            ' Date editors in place three are emptied through Text, the same property the
            ' place-two dates were just filled from.
            loUsrKRADetails.ddpthkraipvdt.Text = ""
            loUsrKRADetails.ddpthkranetworthdt.Text = ""
            loUsrKRADetails.ddpthkracorraddproofdt.Text = ""

            loUsrKRADetails.ddpthkrapfraddproofdt.Text = ""
            loUsrKRADetails.ctxtkra3PlaceofBirth.Text = ""

            loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue = ""
            loUsrKRADetails.lethkraAcHolderTypeFlag.Text = ""
            loUsrKRADetails.lethAcHolderType.EditValue = ""
            loUsrKRADetails.lethAcHolderType.Text = ""
            loUsrKRADetails.lethAcTypeCentralKyc.EditValue = ""
            loUsrKRADetails.lethAcTypeCentralKyc.Text = ""
            loUsrKRADetails.lethFatherSpouseFlag.EditValue = ""
            loUsrKRADetails.lethFatherSpouseFlag.Text = ""

            loUsrKRADetails.lethFatherSpousePrefix.EditValue = ""
            loUsrKRADetails.lethFatherSpousePrefix.Text = ""
            loUsrKRADetails.lethCountryofIncorporation.EditValue = ""
            loUsrKRADetails.lethCountryofIncorporation.Text = ""
            loUsrKRADetails.lethCountryofResidence.EditValue = ""
            loUsrKRADetails.lethCountryofResidence.Text = ""
            loUsrKRADetails.lethIdentificationType.EditValue = ""
            loUsrKRADetails.lethIdentificationType.Text = ""
            loUsrKRADetails.ctxtthTaxIdNumber.Text = ""
            loUsrKRADetails.lethTINIssuingCountry.EditValue = ""
            loUsrKRADetails.lethTINIssuingCountry.Text = ""
            loUsrKRADetails.lethPermanentAddressType.EditValue = ""
            loUsrKRADetails.lethPermanentAddressType.Text = ""
            loUsrKRADetails.lethCorrAddressType.EditValue = ""
            loUsrKRADetails.lethCorrAddressType.Text = ""

            loUsrKRADetails.lethRiskCategory.EditValue = ""
            loUsrKRADetails.lethRiskCategory.Text = ""
            loUsrKRADetails.ctxtthIPVBranch.Text = ""
            loUsrKRADetails.ctxtthIPVEMPCode.Text = ""
            loUsrKRADetails.ddpthkycDeclarationDate.Text = ""
            loUsrKRADetails.ctxtthDeclarationplace.Text = ""
            loUsrKRADetails.ctxtthGenmothername.Text = ""

            ' The place-three CKYC number, CKYC ID proof and EID are emptied along with the name
            ' below, so none of the moved holder's KYC identity stays behind in place three.
            loUsrKRADetails.ctxtckycno3.Text = ""
            loUsrKRADetails.lethckycidproof.EditValue = ""
            loUsrKRADetails.lethckycidproof.Text = ""
            loUsrKRADetails.ctxtthkraEID.Text = ""


            ' Later steps depend on this blank name. A second loop pass now finds place three
            ' empty, so it can only take the ElseIf, and that moves the former holder 3 on from
            ' place two into place one.
            loUsrKRADetails.ctxtldthnameasperPAN.Text = ""
            loUsrKRADetails.ctxtthfnameaspan.Text = ""
            loUsrKRADetails.ctxtthmnameaspan.Text = ""
            loUsrKRADetails.ctxtthlnameaspan.Text = ""
            loUsrKRADetails.ctxtThRelId.Text = ""
            loUsrKRADetails.ctxtthkravid.Text = ""
            loUsrKRADetails.ctxt3rdHolderKrastatus.Text = ""
            loUsrKRADetails.ddpTHIncomedate.Text = ""
            loUsrKRADetails.lethkraupdatetype.EditValue = ""
            loUsrKRADetails.lethkraupdatetype.Text = ""

            ' Check boxes are unticked in two ways: CheckState.Unchecked for the customer box and
            ' Checked = False for the modified box. Both leave the box unticked.
            loUsrKRADetails.chkthkracustomer.CheckState = CheckState.Unchecked
            loUsrKRADetails.chkthkramodified.Checked = False
            '*****FATCA****
            loUsrFATCADet.leFatcaTHIDProof1.EditValue = ""
            loUsrFATCADet.leFatcaTHIDProof1.Text = ""
            loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = ""
            loUsrFATCADet.leFatcaTHTaxResidence1.Text = ""
            loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = ""
        ElseIf chkdeletefhholder.Checked = True And (loUsrKRADetails.ctxtldthnameasperPAN.Text.Trim = "" Or chkdeletethholder.Checked = True) And loUsrKRADetails.ctxtldshnameasperPAN.Text.Trim <> "" Then
            '*****if 2nd Holder are Present then copy the Second to First holder

            loUsrKRADetails.ctxtfhkraadharno.Text = loUsrKRADetails.ctxtshkraadharno.Properties.AccessibleDescription
            ' This branch covers two holders: the second holder's name is filled and the third
            ' holder's name is blank or the third holder is being deleted. The copies into place
            ' one match the branch above. Place two is then cleared, and place three is not touched.
            ' Only the third holder's name and delete box are tested, so any other third-holder
            ' fields stay as they are.
            loUsrKRADetails.ntxtfhkranetworth.Text = loUsrKRADetails.ntxtshkranetworth.Text

            ' In the ElseIf condition above, VB gives And a higher precedence than Or, so the
            ' parentheses are needed. Without them the test would read as (box one And third name
            ' blank) Or (box three And second name filled). Ticking only box three with a filled
            ' second name would then copy holder 2 over holder 1.
            loUsrKRADetails.ctxtfhkraregno.Text = loUsrKRADetails.ctxtshkraregno.Text
            loUsrKRADetails.ctxtfhkraoccupationother.Text = loUsrKRADetails.ctxtshkraotheroccup.Text
            loUsrKRADetails.ctxtfhkraIPVPersonname.Text = loUsrKRADetails.ctxtshkraIPVPersonname.Text
            loUsrKRADetails.ctxtfhkraIPVDesignation.Text = loUsrKRADetails.ctxtshkraIPVDesignation.Text
            loUsrKRADetails.ctxtfhkraIPVOrgname.Text = loUsrKRADetails.ctxtshkraIPVOrgname.Text
            loUsrKRADetails.ctxtfhkrapfrstateother.Text = loUsrKRADetails.ctxtshkrapfrstateother.Text
            ' The place-one copies in this branch use the same field list as the first branch.
            ' They all read place two before the clearing below, so place one holds holder 2's
            ' values before place two is emptied.
            loUsrKRADetails.lefhkraAnnualIncome.EditValue = loUsrKRADetails.leshkraannualincome.EditValue
            loUsrKRADetails.lefhkraAnnualIncome.Text = loUsrKRADetails.leshkraannualincome.Text
            loUsrKRADetails.lefhkracorraddresscountry.EditValue = loUsrKRADetails.leshkracorrcountry.EditValue
            loUsrKRADetails.lefhkracorraddresscountry.Text = loUsrKRADetails.leshkracorrcountry.Text
            loUsrKRADetails.lefhkracorraddressproof.EditValue = loUsrKRADetails.leshkracorraddproof.EditValue
            loUsrKRADetails.lefhkracorraddressproof.Text = loUsrKRADetails.leshkracorraddproof.Text
            loUsrKRADetails.ctxtfhkracorrrefid.Text = loUsrKRADetails.ctxtshkracorrrefid.Text
            loUsrKRADetails.lefhkraothernationality.EditValue = loUsrKRADetails.leshkraothernationality.EditValue
            loUsrKRADetails.lefhkracorraddressstate.EditValue = loUsrKRADetails.leshkracorrstate.EditValue
            loUsrKRADetails.lefhkracorraddressstate.Text = loUsrKRADetails.leshkracorrstate.Text
            loUsrKRADetails.lefhkraipvflag.EditValue = loUsrKRADetails.leshkraipvflag.EditValue
            loUsrKRADetails.lefhkraipvflag.Text = loUsrKRADetails.leshkraipvflag.Text
            loUsrKRADetails.lefhkradocsubmproof.EditValue = loUsrKRADetails.leshkradocsubproof.EditValue
            loUsrKRADetails.lefhkradocsubmproof.Text = loUsrKRADetails.leshkradocsubproof.Text


            loUsrKRADetails.lefhkraMaritalstatus.EditValue = loUsrKRADetails.leshkramaritalstatus.EditValue
            loUsrKRADetails.lefhkraMaritalstatus.Text = loUsrKRADetails.leshkramaritalstatus.Text
            loUsrKRADetails.lefhkranationality.EditValue = loUsrKRADetails.leshkranationality.EditValue
            loUsrKRADetails.lefhkranationality.Text = loUsrKRADetails.leshkranationality.Text
            loUsrKRADetails.lefhkraoccupation.EditValue = loUsrKRADetails.leshkraoccupation.EditValue
            loUsrKRADetails.lefhkraoccupation.Text = loUsrKRADetails.leshkraoccupation.Text
            loUsrKRADetails.lefhkrapanID.EditValue = loUsrKRADetails.leshkrapanid.EditValue
            loUsrKRADetails.lefhkrapanID.Text = loUsrKRADetails.leshkrapanid.Text
            loUsrKRADetails.lefhkraPFRAddproof.EditValue = loUsrKRADetails.leshkrapfraddproof.EditValue
            loUsrKRADetails.lefhkraPFRAddproof.Text = loUsrKRADetails.leshkrapfraddproof.Text
            loUsrKRADetails.ctxtfhkraPFRrefid.Text = loUsrKRADetails.ctxtshkrapfrrefid.Text
            loUsrKRADetails.lefhkrapfrcountry.EditValue = loUsrKRADetails.leshkrapfrcountry.EditValue
            loUsrKRADetails.lefhkrapfrcountry.Text = loUsrKRADetails.leshkrapfrcountry.Text
            loUsrKRADetails.lefhkrapfrstate.EditValue = loUsrKRADetails.leshkrapfrstate.EditValue
            loUsrKRADetails.lefhkrapfrstate.Text = loUsrKRADetails.leshkrapfrstate.Text
            loUsrKRADetails.lefhkrapoliticalconn.EditValue = loUsrKRADetails.leshkrapoliticalconn.EditValue
            loUsrKRADetails.lefhkrapoliticalconn.Text = loUsrKRADetails.leshkrapoliticalconn.Text


            loUsrKRADetails.lefhkraresproof.EditValue = loUsrKRADetails.leshkraresproof.EditValue
            loUsrKRADetails.lefhkraresproof.Text = loUsrKRADetails.leshkraresproof.Text
            loUsrKRADetails.lefhkraresstatus.EditValue = loUsrKRADetails.leshkraresstatus.EditValue
            loUsrKRADetails.lefhkraresstatus.Text = loUsrKRADetails.leshkraresstatus.Text
            loUsrKRADetails.lefhkrapancopyattached.EditValue = loUsrKRADetails.leshkrapanattached.EditValue
            loUsrKRADetails.lefhkrapancopyattached.Text = loUsrKRADetails.lefhkrapancopyattached.Text
            loUsrKRADetails.lefhkrapanexempted.EditValue = loUsrKRADetails.leshkrapanexemp.EditValue
            loUsrKRADetails.lefhkrapanexempted.Text = loUsrKRADetails.leshkrapanexemp.Text

            loUsrKRADetails.ctxtkra1PlaceofBirth.Text = loUsrKRADetails.ctxtkra2PlaceofBirth.Text
            loUsrKRADetails.ddpfhkraipvdate.Text = loUsrKRADetails.ddpfhkraipvdate.Text
            loUsrKRADetails.ddpfhkraipvdate.DateTime = loUsrKRADetails.ddpshkraipvdate.DateTime
            loUsrKRADetails.ddpfhkranetworthdt.DateTime = loUsrKRADetails.ddpshkranetworthdt.DateTime
            loUsrKRADetails.ddpfhkracorrproofdt.DateTime = loUsrKRADetails.ddpshkracorraddproofdt.DateTime
            loUsrKRADetails.ddpfhkrapfrproofdt.DateTime = loUsrKRADetails.ddpshkrapfraddproofdt.DateTime
            loUsrKRADetails.lekraAcHolderTypeFlag.EditValue = loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue
            loUsrKRADetails.lekraAcHolderTypeFlag.Text = loUsrKRADetails.leshkraAcHolderTypeFlag.Text
            loUsrKRADetails.leAcHolderType.EditValue = loUsrKRADetails.leshAcHolderType.EditValue
            loUsrKRADetails.leAcHolderType.Text = loUsrKRADetails.leshAcHolderType.Text
            loUsrKRADetails.leAcTypeCentralKyc.EditValue = loUsrKRADetails.leshAcTypeCentralKyc.EditValue
            loUsrKRADetails.leAcTypeCentralKyc.Text = loUsrKRADetails.leshAcTypeCentralKyc.Text


            'Individual
            loUsrKRADetails.leCountryofResidence.EditValue = loUsrKRADetails.leshCountryofResidence.EditValue
            loUsrKRADetails.leCountryofResidence.Text = loUsrKRADetails.leshCountryofResidence.Text


            loUsrKRADetails.leIdentificationType.EditValue = loUsrKRADetails.leshIdentificationType.EditValue
            loUsrKRADetails.leIdentificationType.Text = loUsrKRADetails.leshIdentificationType.Text
            loUsrKRADetails.ctxtTaxIdNumber.Text = loUsrKRADetails.ctxtshTaxIdNumber.Text
            loUsrKRADetails.leTINIssuingCountry.EditValue = loUsrKRADetails.leshTINIssuingCountry.EditValue
            loUsrKRADetails.leTINIssuingCountry.Text = loUsrKRADetails.leshTINIssuingCountry.Text

            loUsrKRADetails.lePermanentAddressType.EditValue = loUsrKRADetails.leshPermanentAddressType.EditValue
            loUsrKRADetails.lePermanentAddressType.Text = loUsrKRADetails.leshPermanentAddressType.Text
            loUsrKRADetails.leCorrAddressType.EditValue = loUsrKRADetails.leshCorrAddressType.EditValue
            loUsrKRADetails.leCorrAddressType.Text = loUsrKRADetails.leshCorrAddressType.Text
            'End
            loUsrKRADetails.leRiskCategory.EditValue = loUsrKRADetails.leshRiskCategory.EditValue
            loUsrKRADetails.leRiskCategory.Text = loUsrKRADetails.leshRiskCategory.Text
            loUsrKRADetails.ctxtIPVBranch.Text = loUsrKRADetails.ctxtshIPVBranch.Text
            loUsrKRADetails.ctxtIPVEMPCode.Text = loUsrKRADetails.ctxtshIPVEMPCode.Text
            loUsrKRADetails.ddpkycDeclarationDate.DateTime = loUsrKRADetails.ddpshkycDeclarationDate.DateTime
            loUsrKRADetails.ctxtDeclarationplace.Text = loUsrKRADetails.ctxtshDeclarationplace.Text


            ' Place one's CKYC number takes place two's, while ctxtckycno3 is left alone. This
            ' branch never touches place three, so a third holder whose box is ticked is emptied
            ' only by the third-holder block.
            loUsrKRADetails.ctxtckycno1.Text = loUsrKRADetails.ctxtckycno2.Text
            loUsrKRADetails.lefhckycidproof.EditValue = loUsrKRADetails.leshckycidproof.EditValue
            loUsrKRADetails.lefhckycidproof.Text = loUsrKRADetails.leshckycidproof.Text
            loUsrKRADetails.ctxtfhkraEID.Text = loUsrKRADetails.ctxtshkraEID.Text
            loUsrKRADetails.lefhkragender.EditValue = loUsrKRADetails.leshkragender.EditValue
            loUsrKRADetails.lefhkragender.Text = loUsrKRADetails.leshkragender.Text


            ' Holder 2's full name and name parts become place one's here. The RelId, kravid and
            ' KRA status lines that follow move with them, so the identity shown in place one
            ' belongs to a single holder.
            loUsrKRADetails.ctxtldnameasperPAN.Text = loUsrKRADetails.ctxtldshnameasperPAN.Text
            loUsrKRADetails.ctxtfhfnameaspan.Text = loUsrKRADetails.ctxtshfnameaspan.Text
            loUsrKRADetails.ctxtfhmnameaspan.Text = loUsrKRADetails.ctxtshmnameaspan.Text
            loUsrKRADetails.ctxtfhlnameaspan.Text = loUsrKRADetails.ctxtshlnameaspan.Text
            loUsrKRADetails.ctxtfhRelId.Text = loUsrKRADetails.ctxtShRelId.Text
            loUsrKRADetails.ctxtfhkravid.Text = loUsrKRADetails.ctxtshkravid.Text
            loUsrKRADetails.ctxt1StHolderKrastatus.Text = loUsrKRADetails.ctxt2ndHolderKrastatus.Text
            loUsrKRADetails.ddpFHIncomedate.DateTime = loUsrKRADetails.ddpSHIncomedate.DateTime
            loUsrKRADetails.lefhkraupdatetype.EditValue = loUsrKRADetails.leshkraupdatetype.EditValue
            loUsrKRADetails.lefhkraupdatetype.Text = loUsrKRADetails.leshkraupdatetype.Text


            loUsrKRADetails.chkfhkracustomer.CheckState = loUsrKRADetails.chkshkracustomer.CheckState
            loUsrKRADetails.chkfhkramodified.CheckState = loUsrKRADetails.chkshkramodified.CheckState

            '*****FATCA****
            loUsrFATCADet.leFatcaIDProof1.EditValue = loUsrFATCADet.leFatcaSHIDProof1.EditValue
            loUsrFATCADet.leFatcaIDProof1.Text = loUsrFATCADet.leFatcaSHIDProof1.Text
            loUsrFATCADet.leFatcaTaxResidence1.EditValue = loUsrFATCADet.leFatcaSHTaxResidence1.EditValue
            loUsrFATCADet.leFatcaTaxResidence1.Text = loUsrFATCADet.leFatcaSHTaxResidence1.Text

            loUsrFATCADet.ctxtFatcaTaxPayID1.Text = loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text

            'Clear Second Holder
            loUsrKRADetails.ctxtshkraadharno.Text = ""
            ' Place two is emptied field by field. This includes the father name, the phone and
            ' fax numbers, the correspondence other-state text, the PAN exemption category and the
            ' mother name, and none of these went to place one, so holder 2's values for them are
            ' dropped here rather than moved.
            loUsrKRADetails.ntxtshkranetworth.Text = ""
            loUsrKRADetails.ctxtshkraregno.Text = ""
            loUsrKRADetails.ctxtshkraotheroccup.Text = ""
            loUsrKRADetails.ctxtshkrafathername.Text = ""
            loUsrKRADetails.ctxtshkraisdno.Text = ""
            loUsrKRADetails.ctxtshkrastdno.Text = ""
            loUsrKRADetails.ctxtshkraresno.Text = ""
            loUsrKRADetails.ctxtshkramobile.Text = ""
            loUsrKRADetails.ctxtshkraofficeno.Text = ""
            loUsrKRADetails.ctxtshkrafax.Text = ""
            loUsrKRADetails.ctxtshkraIPVPersonname.Text = ""
            loUsrKRADetails.ctxtshkraIPVDesignation.Text = ""
            loUsrKRADetails.ctxtshkraIPVOrgname.Text = ""
            loUsrKRADetails.ctxtshkracorrstateother.Text = ""
            loUsrKRADetails.ctxtshkrapfrstateother.Text = ""
            loUsrKRADetails.leshkraannualincome.EditValue = ""
            loUsrKRADetails.leshkraannualincome.Text = ""
            loUsrKRADetails.leshkracorrcountry.EditValue = ""
            loUsrKRADetails.leshkracorrcountry.Text = ""
            loUsrKRADetails.leshkracorraddproof.EditValue = ""
            loUsrKRADetails.leshkracorraddproof.Text = ""
            loUsrKRADetails.ctxtshkracorrrefid.Text = ""
            loUsrKRADetails.leshkracorrstate.EditValue = ""
            loUsrKRADetails.leshkracorrstate.Text = ""
            loUsrKRADetails.leshkraipvflag.EditValue = ""
            loUsrKRADetails.leshkraipvflag.Text = ""
            loUsrKRADetails.leshkradocsubproof.EditValue = ""
            loUsrKRADetails.leshkradocsubproof.Text = ""

            loUsrKRADetails.leshkramaritalstatus.EditValue = ""
            loUsrKRADetails.leshkramaritalstatus.Text = ""
            loUsrKRADetails.leshkranationality.EditValue = ""
            loUsrKRADetails.leshkranationality.Text = ""
            loUsrKRADetails.leshkraoccupation.EditValue = ""
            loUsrKRADetails.leshkraoccupation.Text = ""
            loUsrKRADetails.leshkrapanexmpcatg.EditValue = ""
            loUsrKRADetails.leshkrapanexmpcatg.Text = ""
            loUsrKRADetails.leshkrapanid.EditValue = ""
            loUsrKRADetails.leshkrapanid.Text = ""
            loUsrKRADetails.leshkrapfraddproof.EditValue = ""
            loUsrKRADetails.leshkrapfraddproof.Text = ""
            loUsrKRADetails.ctxtshkrapfrrefid.Text = ""
            loUsrKRADetails.leshkrapfrcountry.EditValue = ""
            loUsrKRADetails.leshkrapfrcountry.Text = ""
            loUsrKRADetails.leshkrapfrstate.EditValue = ""
            loUsrKRADetails.leshkrapfrstate.Text = ""
            loUsrKRADetails.leshkrapoliticalconn.EditValue = ""
            loUsrKRADetails.leshkrapoliticalconn.Text = ""
            loUsrKRADetails.leshkraresproof.EditValue = ""
            loUsrKRADetails.leshkraresproof.Text = ""
            loUsrKRADetails.leshkraresstatus.EditValue = ""
            loUsrKRADetails.leshkraresstatus.Text = ""
            loUsrKRADetails.leshkrapanattached.EditValue = ""
            loUsrKRADetails.leshkrapanattached.Text = ""
            loUsrKRADetails.leshkrapanexemp.EditValue = ""
            loUsrKRADetails.leshkrapanexemp.Text = ""
            loUsrKRADetails.leshkragender.EditValue = ""
            loUsrKRADetails.leshkragender.Text = ""
            loUsrKRADetails.leshkraothernationality.EditValue = ""
            ' Place-two dates are emptied through Text. The declaration date further down is
            ' emptied the same way, although the moves copy it through DateTime.
            loUsrKRADetails.ddpshkraipvdate.Text = ""

            loUsrKRADetails.ddpshkranetworthdt.Text = ""
            loUsrKRADetails.ddpshkracorraddproofdt.Text = ""
            loUsrKRADetails.ddpshkrapfraddproofdt.Text = ""

            loUsrKRADetails.ctxtkra2PlaceofBirth.Text = ""
            loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue = ""
            loUsrKRADetails.leshkraAcHolderTypeFlag.Text = ""
            loUsrKRADetails.leshAcHolderType.EditValue = ""
            loUsrKRADetails.leshAcHolderType.Text = ""
            loUsrKRADetails.leshAcTypeCentralKyc.EditValue = ""
            loUsrKRADetails.leshAcTypeCentralKyc.Text = ""
            loUsrKRADetails.leshFatherSpouseFlag.EditValue = ""
            loUsrKRADetails.leshFatherSpouseFlag.Text = ""
            loUsrKRADetails.leshFatherSpousePrefix.EditValue = ""
            loUsrKRADetails.leshFatherSpousePrefix.Text = ""
            loUsrKRADetails.leshCountryofIncorporation.EditValue = ""
            loUsrKRADetails.leshCountryofIncorporation.Text = ""
            loUsrKRADetails.leshCountryofResidence.EditValue = ""
            loUsrKRADetails.leshCountryofResidence.Text = ""
            loUsrKRADetails.leshIdentificationType.EditValue = ""
            loUsrKRADetails.leshIdentificationType.Text = ""
            loUsrKRADetails.ctxtshTaxIdNumber.Text = ""
            loUsrKRADetails.leshTINIssuingCountry.EditValue = ""
            loUsrKRADetails.leshTINIssuingCountry.Text = ""
            loUsrKRADetails.leshPermanentAddressType.EditValue = ""
            loUsrKRADetails.leshPermanentAddressType.Text = ""
            loUsrKRADetails.leshCorrAddressType.EditValue = ""
            loUsrKRADetails.leshCorrAddressType.Text = ""
            loUsrKRADetails.leshRiskCategory.EditValue = ""
            loUsrKRADetails.leshRiskCategory.Text = ""
            loUsrKRADetails.ctxtshIPVBranch.Text = ""
            loUsrKRADetails.ctxtshIPVEMPCode.Text = ""
            loUsrKRADetails.ddpshkycDeclarationDate.Text = ""
            loUsrKRADetails.ctxtshDeclarationplace.Text = ""
            loUsrKRADetails.ctxtshGenmothername.Text = ""

            loUsrKRADetails.ctxtckycno2.Text = ""
            loUsrKRADetails.leshckycidproof.EditValue = ""
            loUsrKRADetails.leshckycidproof.Text = ""
            loUsrKRADetails.ctxtshkraEID.Text = ""


            ' Later tests read this blanked second name. The second loop pass and the
            ' second-holder check both need a filled second name, so neither of them acts on place
            ' two after this branch.
            loUsrKRADetails.ctxtldshnameasperPAN.Text = ""
            loUsrKRADetails.ctxtshfnameaspan.Text = ""
            loUsrKRADetails.ctxtshmnameaspan.Text = ""
            loUsrKRADetails.ctxtshlnameaspan.Text = ""
            loUsrKRADetails.ctxtShRelId.Text = ""
            loUsrKRADetails.ctxtshkravid.Text = ""
            loUsrKRADetails.ctxt2ndHolderKrastatus.Text = ""
            loUsrKRADetails.ddpSHIncomedate.Text = ""
            loUsrKRADetails.leshkraupdatetype.EditValue = ""
            loUsrKRADetails.leshkraupdatetype.Text = ""

            loUsrKRADetails.chkshkracustomer.CheckState = CheckState.Unchecked
            loUsrKRADetails.chkshkramodified.Checked = False
            '*****FATCA****
            loUsrFATCADet.leFatcaSHIDProof1.EditValue = ""
            loUsrFATCADet.leFatcaSHIDProof1.Text = ""
            loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = ""
            loUsrFATCADet.leFatcaSHTaxResidence1.Text = ""
            loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = ""

        End If
        Next

        'Second Holder KRA
        If chkdeleteshholder.Checked = True And loUsrKRADetails.ctxtldthnameasperPAN.Text.Trim <> "" And loUsrKRADetails.ctxtldshnameasperPAN.Text.Trim <> "" Then
            '*****if Third Holder are Present then copy the Third to Second holder

            loUsrKRADetails.ctxtshkraadharno.Text = loUsrKRADetails.ctxtthkraadharno.Text
            ' Runs only when box two is ticked and both the second and third names are filled,
            ' read as the loop left them. Box one plays no part here. Example with three holders
            ' and only box two ticked: holder 3 is copied into place two and place three is
            ' emptied, leaving holder 1 and the former holder 3.
            loUsrKRADetails.ntxtshkranetworth.Text = loUsrKRADetails.ntxtthkranetworth.Text
            loUsrKRADetails.ctxtshkraregno.Text = loUsrKRADetails.ctxtthkraregno.Text
            loUsrKRADetails.ctxtshkraotheroccup.Text = loUsrKRADetails.ctxtthkraotheroccupation.Text
            loUsrKRADetails.ctxtshkrafathername.Text = loUsrKRADetails.ctxtthkrafathername.Text
            loUsrKRADetails.ctxtshkraisdno.Text = loUsrKRADetails.ctxtthkraisdno.Text
            loUsrKRADetails.ctxtshkrastdno.Text = loUsrKRADetails.ctxtthkrastdno.Text
            loUsrKRADetails.ctxtshkraresno.Text = loUsrKRADetails.ctxtthkraresidence.Text
            loUsrKRADetails.ctxtshkramobile.Text = loUsrKRADetails.ctxtthkramobile.Text
            loUsrKRADetails.ctxtshkraofficeno.Text = loUsrKRADetails.ctxtthkraofficeno.Text
            loUsrKRADetails.ctxtshkrafax.Text = loUsrKRADetails.ctxtthkrafaxno.Text
            loUsrKRADetails.ctxtshkraIPVPersonname.Text = loUsrKRADetails.ctxtthkraIPVPersonname.Text
            loUsrKRADetails.ctxtshkraIPVDesignation.Text = loUsrKRADetails.ctxtthkraIPVDesignation.Text
            loUsrKRADetails.ctxtshkraIPVOrgname.Text = loUsrKRADetails.ctxtthkraIPVOrgname.Text
            loUsrKRADetails.ctxtshkracorrstateother.Text = loUsrKRADetails.ctxtthkracorrstateother.Text
            loUsrKRADetails.ctxtshkrapfrstateother.Text = loUsrKRADetails.ctxtthkrapfrstateother.Text
            ' After the loop's first branch this check never acts. If box two is ticked, the
            ' second pass has already emptied place two; if it is not ticked, this check is
            ' switched off. When this block does run, the values it reads in place three are still
            ' the ones holder 3 had when the routine began.
            loUsrKRADetails.leshkraannualincome.EditValue = loUsrKRADetails.lethkraannualincome.EditValue
            loUsrKRADetails.leshkraannualincome.Text = loUsrKRADetails.lethkraannualincome.Text
            loUsrKRADetails.leshkracorrcountry.EditValue = loUsrKRADetails.lethkracorrcountry.EditValue
            loUsrKRADetails.leshkracorrcountry.Text = loUsrKRADetails.lethkracorrcountry.Text
            loUsrKRADetails.leshkracorraddproof.EditValue = loUsrKRADetails.lethkracorraddproof.EditValue
            loUsrKRADetails.leshkracorraddproof.Text = loUsrKRADetails.lethkracorraddproof.Text
            loUsrKRADetails.ctxtshkracorrrefid.Text = loUsrKRADetails.ctxtthkracorrrefid.Text
            loUsrKRADetails.leshkracorrstate.EditValue = loUsrKRADetails.lethkracorrstate.EditValue
            loUsrKRADetails.leshkracorrstate.Text = loUsrKRADetails.lethkracorrstate.Text
            loUsrKRADetails.leshkraipvflag.EditValue = loUsrKRADetails.lethkraipvflag.EditValue
            loUsrKRADetails.leshkraipvflag.Text = loUsrKRADetails.lethkraipvflag.Text
            loUsrKRADetails.leshkradocsubproof.EditValue = loUsrKRADetails.lethkradocsubproof.EditValue
            loUsrKRADetails.leshkradocsubproof.Text = loUsrKRADetails.lethkradocsubproof.Text

            loUsrKRADetails.leshkramaritalstatus.EditValue = loUsrKRADetails.lethkramaritalstatus.EditValue
            loUsrKRADetails.leshkramaritalstatus.Text = loUsrKRADetails.lethkramaritalstatus.Text
            loUsrKRADetails.leshkranationality.EditValue = loUsrKRADetails.lethkranationality.EditValue
            loUsrKRADetails.leshkranationality.Text = loUsrKRADetails.lethkranationality.Text
            loUsrKRADetails.leshkraoccupation.EditValue = loUsrKRADetails.lethkraoccupation.EditValue
            loUsrKRADetails.leshkraoccupation.Text = loUsrKRADetails.lethkraoccupation.Text
            loUsrKRADetails.leshkrapanexmpcatg.EditValue = loUsrKRADetails.lethkrapanexmpcateg.EditValue
            loUsrKRADetails.leshkrapanexmpcatg.Text = loUsrKRADetails.lethkrapanexmpcateg.Text
            loUsrKRADetails.leshkrapanid.EditValue = loUsrKRADetails.lethkrapanid.EditValue
            loUsrKRADetails.leshkrapanid.Text = loUsrKRADetails.lethkrapanid.Text
            loUsrKRADetails.leshkrapfraddproof.EditValue = loUsrKRADetails.lethkrapfraddproof.EditValue
            loUsrKRADetails.leshkrapfraddproof.Text = loUsrKRADetails.lethkrapfraddproof.Text
            loUsrKRADetails.ctxtshkrapfrrefid.Text = loUsrKRADetails.ctxtthkrapfrrefid.Text
            loUsrKRADetails.leshkrapfrcountry.EditValue = loUsrKRADetails.lethkrapfrcountry.EditValue
            loUsrKRADetails.leshkrapfrcountry.Text = loUsrKRADetails.lethkrapfrcountry.Text
            loUsrKRADetails.leshkrapfrstate.EditValue = loUsrKRADetails.lethkrapfrstate.EditValue
            loUsrKRADetails.leshkrapfrstate.Text = loUsrKRADetails.lethkrapfrstate.Text
            loUsrKRADetails.leshkrapoliticalconn.EditValue = loUsrKRADetails.lethkrapoliticalconn.EditValue
            loUsrKRADetails.leshkrapoliticalconn.Text = loUsrKRADetails.lethkrapoliticalconn.Text
            loUsrKRADetails.leshkraresproof.EditValue = loUsrKRADetails.lethkraresproof.EditValue
            loUsrKRADetails.leshkraresproof.Text = loUsrKRADetails.lethkraresproof.Text
            loUsrKRADetails.leshkraresstatus.EditValue = loUsrKRADetails.lethkraresstatus.EditValue
            loUsrKRADetails.leshkraresstatus.Text = loUsrKRADetails.lethkraresstatus.Text
            loUsrKRADetails.leshkrapanattached.EditValue = loUsrKRADetails.lethkrapancopyattached.EditValue
            loUsrKRADetails.leshkrapanattached.Text = loUsrKRADetails.leshkrapanattached.Text
            loUsrKRADetails.leshkrapanexemp.EditValue = loUsrKRADetails.lethkrapanexempted.EditValue
            loUsrKRADetails.leshkrapanexemp.Text = loUsrKRADetails.lethkrapanexempted.Text
            loUsrKRADetails.leshkragender.EditValue = loUsrKRADetails.lethkragender.EditValue
            loUsrKRADetails.leshkraothernationality.EditValue = loUsrKRADetails.lethkraothernationality.EditValue
            ' As in the loop's move into place two, these dates go through Text, while the
            ' declaration date further down goes through DateTime.
            loUsrKRADetails.ddpshkraipvdate.Text = loUsrKRADetails.ddpthkraipvdt.Text

            loUsrKRADetails.ddpshkranetworthdt.Text = loUsrKRADetails.ddpthkranetworthdt.Text
            loUsrKRADetails.ddpshkracorraddproofdt.Text = loUsrKRADetails.ddpthkracorraddproofdt.Text
            loUsrKRADetails.ddpshkrapfraddproofdt.Text = loUsrKRADetails.ddpthkrapfraddproofdt.Text

            loUsrKRADetails.ctxtkra2PlaceofBirth.Text = loUsrKRADetails.ctxtkra3PlaceofBirth.Text

            loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue = loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue
            loUsrKRADetails.leshkraAcHolderTypeFlag.Text = loUsrKRADetails.lethkraAcHolderTypeFlag.Text
            loUsrKRADetails.leshAcHolderType.EditValue = loUsrKRADetails.lethAcHolderType.EditValue
            loUsrKRADetails.leshAcHolderType.Text = loUsrKRADetails.lethAcHolderType.Text
            loUsrKRADetails.leshAcTypeCentralKyc.EditValue = loUsrKRADetails.lethAcTypeCentralKyc.EditValue
            loUsrKRADetails.leshAcTypeCentralKyc.Text = loUsrKRADetails.lethAcTypeCentralKyc.Text
            ' Father/spouse flag and prefix, country of incorporation and, further down, the
            ' mother name move in this direction as well. A holder therefore keeps them when
            ' moving from place three to place two.
            loUsrKRADetails.leshFatherSpouseFlag.EditValue = loUsrKRADetails.lethFatherSpouseFlag.EditValue
            loUsrKRADetails.leshFatherSpouseFlag.Text = loUsrKRADetails.lethFatherSpouseFlag.Text
            loUsrKRADetails.leshFatherSpousePrefix.EditValue = loUsrKRADetails.lethFatherSpousePrefix.EditValue
            loUsrKRADetails.leshFatherSpousePrefix.Text = loUsrKRADetails.lethFatherSpousePrefix.Text
            loUsrKRADetails.leshCountryofIncorporation.EditValue = loUsrKRADetails.lethCountryofIncorporation.EditValue
            loUsrKRADetails.leshCountryofIncorporation.Text = loUsrKRADetails.lethCountryofIncorporation.Text
            loUsrKRADetails.leshCountryofResidence.EditValue = loUsrKRADetails.lethCountryofResidence.EditValue
            loUsrKRADetails.leshCountryofResidence.Text = loUsrKRADetails.lethCountryofResidence.Text

            loUsrKRADetails.leshIdentificationType.EditValue = loUsrKRADetails.lethIdentificationType.EditValue
            loUsrKRADetails.leshIdentificationType.Text = loUsrKRADetails.lethIdentificationType.Text
            loUsrKRADetails.ctxtshTaxIdNumber.Text = loUsrKRADetails.ctxtthTaxIdNumber.Text
            loUsrKRADetails.leshTINIssuingCountry.EditValue = loUsrKRADetails.lethTINIssuingCountry.EditValue
            loUsrKRADetails.leshTINIssuingCountry.Text = loUsrKRADetails.lethTINIssuingCountry.Text


            loUsrKRADetails.leshPermanentAddressType.EditValue = loUsrKRADetails.lethPermanentAddressType.EditValue
            loUsrKRADetails.leshPermanentAddressType.Text = loUsrKRADetails.lethPermanentAddressType.Text
            loUsrKRADetails.leshCorrAddressType.EditValue = loUsrKRADetails.lethCorrAddressType.EditValue
            loUsrKRADetails.leshCorrAddressType.Text = loUsrKRADetails.lethCorrAddressType.Text
            'End

            loUsrKRADetails.leshRiskCategory.EditValue = loUsrKRADetails.lethRiskCategory.EditValue
            loUsrKRADetails.leshRiskCategory.Text = loUsrKRADetails.lethRiskCategory.Text
            loUsrKRADetails.ctxtshIPVBranch.Text = loUsrKRADetails.ctxtthIPVBranch.Text
            loUsrKRADetails.ctxtshIPVEMPCode.Text = loUsrKRADetails.ctxtthIPVEMPCode.Text
            ' The declaration date is the one place-two date copied through DateTime in this
            ' block, matching the first branch's copy of the same field.
            loUsrKRADetails.ddpshkycDeclarationDate.DateTime = loUsrKRADetails.ddpthkycDeclarationDate.DateTime
            loUsrKRADetails.ctxtshDeclarationplace.Text = loUsrKRADetails.ctxtthDeclarationplace.Text

            loUsrKRADetails.ctxtshGenmothername.Text = loUsrKRADetails.ctxtthGenmothername.Text

            loUsrKRADetails.ctxtckycno2.Text = loUsrKRADetails.ctxtckycno3.Text
            loUsrKRADetails.leshckycidproof.EditValue = loUsrKRADetails.lethckycidproof.EditValue
            loUsrKRADetails.leshckycidproof.Text = loUsrKRADetails.lethckycidproof.Text
            loUsrKRADetails.ctxtshkraEID.Text = loUsrKRADetails.ctxtthkraEID.Text

            ' After this line place two's name is holder 3's, and place three's name is emptied
            ' below. The third-holder block that follows tests no names, so its result does not
            ' depend on this copy.
            loUsrKRADetails.ctxtldshnameasperPAN.Text = loUsrKRADetails.ctxtldthnameasperPAN.Text
            loUsrKRADetails.ctxtshfnameaspan.Text = loUsrKRADetails.ctxtthfnameaspan.Text
            loUsrKRADetails.ctxtshmnameaspan.Text = loUsrKRADetails.ctxtthmnameaspan.Text
            loUsrKRADetails.ctxtshlnameaspan.Text = loUsrKRADetails.ctxtthlnameaspan.Text
            loUsrKRADetails.ctxtShRelId.Text = loUsrKRADetails.ctxtThRelId.Text
            loUsrKRADetails.ctxtshkravid.Text = loUsrKRADetails.ctxtthkravid.Text
            loUsrKRADetails.ctxt2ndHolderKrastatus.Text = loUsrKRADetails.ctxt3rdHolderKrastatus.Text
            loUsrKRADetails.ddpSHIncomedate.Text = loUsrKRADetails.ddpTHIncomedate.Text

            loUsrKRADetails.leshkraupdatetype.EditValue = loUsrKRADetails.lethkraupdatetype.EditValue
            loUsrKRADetails.leshkraupdatetype.Text = loUsrKRADetails.lethkraupdatetype.Text


            loUsrKRADetails.chkshkracustomer.CheckState = loUsrKRADetails.chkthkracustomer.CheckState
            loUsrKRADetails.chkshkramodified.CheckState = loUsrKRADetails.chkthkramodified.CheckState

            '*****FATCA****
            loUsrFATCADet.leFatcaSHIDProof1.EditValue = loUsrFATCADet.leFatcaTHIDProof1.EditValue
            ' The same three first-index FATCA fields move from place three to place two, keeping
            ' the FATCA values with the holder whose KRA fields were just copied.
            loUsrFATCADet.leFatcaSHIDProof1.Text = loUsrFATCADet.leFatcaTHIDProof1.Text
            loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = loUsrFATCADet.leFatcaTHTaxResidence1.EditValue
            loUsrFATCADet.leFatcaSHTaxResidence1.Text = loUsrFATCADet.leFatcaTHTaxResidence1.Text

            loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text


            ' Place three is emptied after the copy, so its values now exist only in place two. If
            ' box three is also ticked, the third-holder block below empties these editors a
            ' second time, and the former holder 3 stays in place two.
            loUsrKRADetails.ctxtthkraadharno.Text = ""
            loUsrKRADetails.ntxtthkranetworth.Text = ""
            loUsrKRADetails.ctxtthkraregno.Text = ""
            loUsrKRADetails.ctxtthkraotheroccupation.Text = ""
            loUsrKRADetails.ctxtthkrafathername.Text = ""
            loUsrKRADetails.ctxtthkraisdno.Text = ""
            loUsrKRADetails.ctxtthkrastdno.Text = ""
            loUsrKRADetails.ctxtthkraresidence.Text = ""
            loUsrKRADetails.ctxtthkramobile.Text = ""
            loUsrKRADetails.ctxtthkraofficeno.Text = ""
            loUsrKRADetails.ctxtthkrafaxno.Text = ""

            loUsrKRADetails.ctxtthkraIPVPersonname.Text = ""
            loUsrKRADetails.ctxtthkraIPVDesignation.Text = ""
            loUsrKRADetails.ctxtthkraIPVOrgname.Text = ""
            loUsrKRADetails.ctxtthkracorrstateother.Text = ""
            loUsrKRADetails.ctxtthkrapfrstateother.Text = ""


            loUsrKRADetails.lethkraannualincome.EditValue = ""
            loUsrKRADetails.lethkraannualincome.Text = ""
            loUsrKRADetails.lethkracorrcountry.EditValue = ""
            loUsrKRADetails.lethkracorrcountry.Text = ""
            loUsrKRADetails.lethkracorraddproof.EditValue = ""
            loUsrKRADetails.lethkracorraddproof.Text = ""
            loUsrKRADetails.ctxtthkracorrrefid.Text = ""
            loUsrKRADetails.lethkracorrstate.EditValue = ""
            loUsrKRADetails.lethkracorrstate.Text = ""
            loUsrKRADetails.lethkraipvflag.EditValue = ""
            loUsrKRADetails.lethkraipvflag.Text = ""
            loUsrKRADetails.lethkradocsubproof.EditValue = ""
            loUsrKRADetails.lethkradocsubproof.Text = ""

            loUsrKRADetails.lethkramaritalstatus.EditValue = ""
            loUsrKRADetails.lethkramaritalstatus.Text = ""
            loUsrKRADetails.lethkranationality.EditValue = ""
            loUsrKRADetails.lethkranationality.Text = ""
            loUsrKRADetails.lethkraoccupation.EditValue = ""
            loUsrKRADetails.lethkraoccupation.Text = ""
            loUsrKRADetails.lethkrapanexmpcateg.EditValue = ""
            loUsrKRADetails.lethkrapanexmpcateg.Text = ""
            loUsrKRADetails.lethkrapanid.EditValue = ""
            loUsrKRADetails.lethkrapanid.Text = ""
            loUsrKRADetails.lethkrapfraddproof.EditValue = ""
            loUsrKRADetails.lethkrapfraddproof.Text = ""
            loUsrKRADetails.ctxtthkrapfrrefid.Text = ""
            loUsrKRADetails.lethkrapfrcountry.EditValue = ""
            loUsrKRADetails.lethkrapfrcountry.Text = ""
            loUsrKRADetails.lethkrapfrstate.EditValue = ""
            loUsrKRADetails.lethkrapfrstate.Text = ""
            loUsrKRADetails.lethkrapoliticalconn.EditValue = ""
            loUsrKRADetails.lethkrapoliticalconn.Text = ""
            loUsrKRADetails.lethkraresproof.EditValue = ""
            loUsrKRADetails.lethkraresproof.Text = ""
            loUsrKRADetails.lethkraresstatus.EditValue = ""
            loUsrKRADetails.lethkraresstatus.Text = ""
            loUsrKRADetails.lethkrapancopyattached.EditValue = ""
            loUsrKRADetails.lethkrapancopyattached.Text = ""
            loUsrKRADetails.lethkrapanexempted.EditValue = ""
            loUsrKRADetails.lethkrapanexempted.Text = ""
            loUsrKRADetails.lethkragender.EditValue = ""
            loUsrKRADetails.lethkragender.Text = ""
            loUsrKRADetails.lethkraothernationality.EditValue = ""
            loUsrKRADetails.ddpthkraipvdt.Text = ""

            loUsrKRADetails.ddpthkranetworthdt.Text = ""
            loUsrKRADetails.ddpthkracorraddproofdt.Text = ""
            loUsrKRADetails.ddpthkrapfraddproofdt.Text = ""

            loUsrKRADetails.ctxtkra3PlaceofBirth.Text = ""
            loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue = ""
            loUsrKRADetails.lethkraAcHolderTypeFlag.Text = ""
            loUsrKRADetails.lethAcHolderType.EditValue = ""
            loUsrKRADetails.lethAcHolderType.Text = ""
            loUsrKRADetails.lethAcTypeCentralKyc.EditValue = ""
            loUsrKRADetails.lethAcTypeCentralKyc.Text = ""

            loUsrKRADetails.lethFatherSpouseFlag.EditValue = ""
            loUsrKRADetails.lethFatherSpouseFlag.Text = ""
            loUsrKRADetails.lethFatherSpousePrefix.EditValue = ""
            loUsrKRADetails.lethFatherSpousePrefix.Text = ""
            loUsrKRADetails.lethCountryofIncorporation.EditValue = ""
            loUsrKRADetails.lethCountryofIncorporation.Text = ""

            loUsrKRADetails.lethCountryofResidence.EditValue = ""
            loUsrKRADetails.lethCountryofResidence.Text = ""
            loUsrKRADetails.lethIdentificationType.EditValue = ""
            loUsrKRADetails.lethIdentificationType.Text = ""
            loUsrKRADetails.ctxtthTaxIdNumber.Text = ""
            loUsrKRADetails.lethTINIssuingCountry.EditValue = ""
            loUsrKRADetails.lethTINIssuingCountry.Text = ""
            loUsrKRADetails.lethPermanentAddressType.EditValue = ""
            loUsrKRADetails.lethPermanentAddressType.Text = ""
            loUsrKRADetails.lethCorrAddressType.EditValue = ""
            loUsrKRADetails.lethCorrAddressType.Text = ""

            loUsrKRADetails.lethRiskCategory.EditValue = ""
            loUsrKRADetails.lethRiskCategory.Text = ""
            loUsrKRADetails.ctxtthIPVBranch.Text = ""
            loUsrKRADetails.ctxtthIPVEMPCode.Text = ""
            loUsrKRADetails.ddpthkycDeclarationDate.Text = ""
            loUsrKRADetails.ctxtthDeclarationplace.Text = ""
            loUsrKRADetails.ctxtthGenmothername.Text = ""

            loUsrKRADetails.ctxtckycno3.Text = ""
            loUsrKRADetails.lethckycidproof.EditValue = ""
            loUsrKRADetails.lethckycidproof.Text = ""
            loUsrKRADetails.ctxtthkraEID.Text = ""

            ' Once place three's name is blank, any later call treats place three as absent, and
            ' the first-holder and second-holder checks then move nothing out of it.
            loUsrKRADetails.ctxtldthnameasperPAN.Text = ""
            loUsrKRADetails.ctxtthfnameaspan.Text = ""
            loUsrKRADetails.ctxtthmnameaspan.Text = ""
            loUsrKRADetails.ctxtthlnameaspan.Text = ""
            loUsrKRADetails.ctxtThRelId.Text = ""
            loUsrKRADetails.ctxtthkravid.Text = ""
            loUsrKRADetails.ctxt3rdHolderKrastatus.Text = ""
            loUsrKRADetails.ddpTHIncomedate.Text = ""
            loUsrKRADetails.lethkraupdatetype.EditValue = ""
            loUsrKRADetails.lethkraupdatetype.Text = ""

            loUsrKRADetails.chkthkracustomer.CheckState = CheckState.Unchecked
            loUsrKRADetails.chkthkramodified.Checked = False
            '*****FATCA****
            loUsrFATCADet.leFatcaTHIDProof1.EditValue = ""
            loUsrFATCADet.leFatcaTHIDProof1.Text = ""
            loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = ""
            loUsrFATCADet.leFatcaTHTaxResidence1.Text = ""
            loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = ""

        ElseIf chkdeleteshholder.Checked = True And loUsrKRADetails.ctxtldthnameasperPAN.Text.Trim = "" And loUsrKRADetails.ctxtldshnameasperPAN.Text.Trim <> "" Then

            ' This branch covers two holders: the second holder's name is filled and the third
            ' holder's name is blank. There is nothing to move, so place two is only cleared. When
            ' the first-holder check has moved an old third holder into place two, that check runs
            ' again and empties place two, so this branch is not reached for that holder.
            loUsrKRADetails.ctxtshkraadharno.Text = ""
            ' The ElseIf above needs the third name blank and the second filled. With both names
            ' filled, the If above ran instead. With the second name blank, neither runs, so
            ' ticking box two while place two is empty changes nothing.
            loUsrKRADetails.ntxtshkranetworth.Text = ""
            loUsrKRADetails.ctxtshkraregno.Text = ""
            loUsrKRADetails.ctxtshkraotheroccup.Text = ""
            loUsrKRADetails.ctxtshkrafathername.Text = ""
            loUsrKRADetails.ctxtshkraisdno.Text = ""
            loUsrKRADetails.ctxtshkrastdno.Text = ""
            loUsrKRADetails.ctxtshkraresno.Text = ""
            loUsrKRADetails.ctxtshkramobile.Text = ""
            loUsrKRADetails.ctxtshkraofficeno.Text = ""
            loUsrKRADetails.ctxtshkrafax.Text = ""
            loUsrKRADetails.ctxtshkraIPVPersonname.Text = ""
            loUsrKRADetails.ctxtshkraIPVDesignation.Text = ""
            loUsrKRADetails.ctxtshkraIPVOrgname.Text = ""
            loUsrKRADetails.ctxtshkracorrstateother.Text = ""
            loUsrKRADetails.ctxtshkrapfrstateother.Text = ""
            ' This clearing list matches the place-two clearing in the first-holder check's
            ' ElseIf, so place two is left in the same state whichever path empties it.
            loUsrKRADetails.leshkraannualincome.EditValue = ""
            loUsrKRADetails.leshkraannualincome.Text = ""
            loUsrKRADetails.leshkracorrcountry.EditValue = ""
            loUsrKRADetails.leshkracorrcountry.Text = ""
            loUsrKRADetails.leshkracorraddproof.EditValue = ""
            loUsrKRADetails.leshkracorraddproof.Text = ""
            loUsrKRADetails.ctxtshkracorrrefid.Text = ""
            loUsrKRADetails.leshkracorrstate.EditValue = ""
            loUsrKRADetails.leshkracorrstate.Text = ""
            loUsrKRADetails.leshkraipvflag.EditValue = ""
            loUsrKRADetails.leshkraipvflag.Text = ""
            loUsrKRADetails.leshkradocsubproof.EditValue = ""
            loUsrKRADetails.leshkradocsubproof.Text = ""

            loUsrKRADetails.leshkramaritalstatus.EditValue = ""
            loUsrKRADetails.leshkramaritalstatus.Text = ""
            loUsrKRADetails.leshkranationality.EditValue = ""
            loUsrKRADetails.leshkranationality.Text = ""
            loUsrKRADetails.leshkraoccupation.EditValue = ""
            loUsrKRADetails.leshkraoccupation.Text = ""
            loUsrKRADetails.leshkrapanexmpcatg.EditValue = ""
            loUsrKRADetails.leshkrapanexmpcatg.Text = ""
            loUsrKRADetails.leshkrapanid.EditValue = ""
            loUsrKRADetails.leshkrapanid.Text = ""
            loUsrKRADetails.leshkrapfraddproof.EditValue = ""
            loUsrKRADetails.leshkrapfraddproof.Text = ""
            loUsrKRADetails.ctxtshkrapfrrefid.Text = ""
            loUsrKRADetails.leshkrapfrcountry.EditValue = ""
            loUsrKRADetails.leshkrapfrcountry.Text = ""
            loUsrKRADetails.leshkrapfrstate.EditValue = ""
            loUsrKRADetails.leshkrapfrstate.Text = ""
            loUsrKRADetails.leshkrapoliticalconn.EditValue = ""
            loUsrKRADetails.leshkrapoliticalconn.Text = ""
            loUsrKRADetails.leshkraresproof.EditValue = ""
            loUsrKRADetails.leshkraresproof.Text = ""
            loUsrKRADetails.leshkraresstatus.EditValue = ""
            loUsrKRADetails.leshkraresstatus.Text = ""
            loUsrKRADetails.leshkrapanattached.EditValue = ""
            loUsrKRADetails.leshkrapanattached.Text = ""
            loUsrKRADetails.leshkrapanexemp.EditValue = ""
            loUsrKRADetails.leshkrapanexemp.Text = ""
            loUsrKRADetails.leshkragender.EditValue = ""
            loUsrKRADetails.leshkragender.Text = ""
            loUsrKRADetails.leshkraothernationality.EditValue = ""
            loUsrKRADetails.ddpshkraipvdate.Text = ""

            loUsrKRADetails.ddpshkranetworthdt.Text = ""
            loUsrKRADetails.ddpshkracorraddproofdt.Text = ""
            loUsrKRADetails.ddpshkrapfraddproofdt.Text = ""

            loUsrKRADetails.ctxtkra2PlaceofBirth.Text = ""
            loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue = ""
            loUsrKRADetails.leshkraAcHolderTypeFlag.Text = ""
            loUsrKRADetails.leshAcHolderType.EditValue = ""
            loUsrKRADetails.leshAcHolderType.Text = ""
            loUsrKRADetails.leshAcTypeCentralKyc.EditValue = ""
            loUsrKRADetails.leshAcTypeCentralKyc.Text = ""
            loUsrKRADetails.leshFatherSpouseFlag.EditValue = ""
            loUsrKRADetails.leshFatherSpouseFlag.Text = ""
            loUsrKRADetails.leshFatherSpousePrefix.EditValue = ""
            loUsrKRADetails.leshFatherSpousePrefix.Text = ""
            loUsrKRADetails.leshCountryofIncorporation.EditValue = ""
            loUsrKRADetails.leshCountryofIncorporation.Text = ""
            loUsrKRADetails.leshCountryofResidence.EditValue = ""
            loUsrKRADetails.leshCountryofResidence.Text = ""
            loUsrKRADetails.leshIdentificationType.EditValue = ""
            loUsrKRADetails.leshIdentificationType.Text = ""
            loUsrKRADetails.ctxtshTaxIdNumber.Text = ""
            loUsrKRADetails.leshTINIssuingCountry.EditValue = ""
            loUsrKRADetails.leshTINIssuingCountry.Text = ""
            loUsrKRADetails.leshPermanentAddressType.EditValue = ""
            loUsrKRADetails.leshPermanentAddressType.Text = ""
            loUsrKRADetails.leshCorrAddressType.EditValue = ""
            loUsrKRADetails.leshCorrAddressType.Text = ""
            loUsrKRADetails.leshRiskCategory.EditValue = ""
            loUsrKRADetails.leshRiskCategory.Text = ""
            loUsrKRADetails.ctxtshIPVBranch.Text = ""
            loUsrKRADetails.ctxtshIPVEMPCode.Text = ""
            loUsrKRADetails.ddpshkycDeclarationDate.Text = ""
            loUsrKRADetails.ctxtshDeclarationplace.Text = ""
            loUsrKRADetails.ctxtshGenmothername.Text = ""

            loUsrKRADetails.ctxtckycno2.Text = ""
            loUsrKRADetails.leshckycidproof.EditValue = ""
            loUsrKRADetails.leshckycidproof.Text = ""
            loUsrKRADetails.ctxtshkraEID.Text = ""


            ' After this the second name is blank, and the third-holder block is the only step
            ' left; it reads no names, so nothing moves into the emptied place two. Example with
            ' two holders and only box two ticked: holder 1 stays in place one, and places two and
            ' three end empty.
            loUsrKRADetails.ctxtldshnameasperPAN.Text = ""
            loUsrKRADetails.ctxtshfnameaspan.Text = ""
            loUsrKRADetails.ctxtshmnameaspan.Text = ""
            loUsrKRADetails.ctxtshlnameaspan.Text = ""
            loUsrKRADetails.ctxtShRelId.Text = ""
            loUsrKRADetails.ctxtshkravid.Text = ""
            loUsrKRADetails.ctxt2ndHolderKrastatus.Text = ""
            loUsrKRADetails.ddpSHIncomedate.Text = ""
            loUsrKRADetails.leshkraupdatetype.EditValue = ""
            loUsrKRADetails.leshkraupdatetype.Text = ""

            loUsrKRADetails.chkshkracustomer.CheckState = CheckState.Unchecked
            loUsrKRADetails.chkshkramodified.Checked = False
            '*****FATCA****
            loUsrFATCADet.leFatcaSHIDProof1.EditValue = ""
            loUsrFATCADet.leFatcaSHIDProof1.Text = ""
            loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = ""
            loUsrFATCADet.leFatcaSHTaxResidence1.Text = ""
            loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = ""

        End If
        'Third Holder KRA

        If chkdeletethholder.Checked = True Then
            ' When the third-holder delete box is ticked, place three is always cleared, without
            ' testing any name. If an earlier check already moved holder 3 up, place three is
            ' already empty and is cleared again. Example: three holders, with the first and third
            ' delete boxes ticked. The first check leaves holder 3 in place three, so this clearing
            ' removes that person.
            loUsrKRADetails.ctxtthkraadharno.Text = ""
            ' Example with three holders and boxes two and three ticked: the second-holder check
            ' has already copied holder 3 into place two and emptied place three. This block then
            ' empties an already blank place three, and the former holder 3 stays in place two.
            loUsrKRADetails.ntxtthkranetworth.Text = ""
            loUsrKRADetails.ctxtthkraregno.Text = ""
            loUsrKRADetails.ctxtthkraotheroccupation.Text = ""
            loUsrKRADetails.ctxtthkrafathername.Text = ""
            loUsrKRADetails.ctxtthkraisdno.Text = ""
            loUsrKRADetails.ctxtthkrastdno.Text = ""
            loUsrKRADetails.ctxtthkraresidence.Text = ""
            loUsrKRADetails.ctxtthkramobile.Text = ""
            loUsrKRADetails.ctxtthkraofficeno.Text = ""
            loUsrKRADetails.ctxtthkrafaxno.Text = ""

            loUsrKRADetails.ctxtthkraIPVPersonname.Text = ""
            loUsrKRADetails.ctxtthkraIPVDesignation.Text = ""
            loUsrKRADetails.ctxtthkraIPVOrgname.Text = ""
            loUsrKRADetails.ctxtthkracorrstateother.Text = ""
            loUsrKRADetails.ctxtthkrapfrstateother.Text = ""


            ' Place three's editors are emptied here in the same style used elsewhere: text boxes
            ' through Text, lookups through EditValue and Text with empty strings, and dates
            ' through Text.
            loUsrKRADetails.lethkraannualincome.EditValue = ""
            loUsrKRADetails.lethkraannualincome.Text = ""
            loUsrKRADetails.lethkracorrcountry.EditValue = ""
            loUsrKRADetails.lethkracorrcountry.Text = ""
            loUsrKRADetails.lethkracorraddproof.EditValue = ""
            loUsrKRADetails.lethkracorraddproof.Text = ""
            loUsrKRADetails.ctxtthkracorrrefid.Text = ""
            loUsrKRADetails.lethkracorrstate.EditValue = ""
            loUsrKRADetails.lethkracorrstate.Text = ""
            loUsrKRADetails.lethkraipvflag.EditValue = ""
            loUsrKRADetails.lethkraipvflag.Text = ""
            loUsrKRADetails.lethkradocsubproof.EditValue = ""
            loUsrKRADetails.lethkradocsubproof.Text = ""

            loUsrKRADetails.lethkramaritalstatus.EditValue = ""
            loUsrKRADetails.lethkramaritalstatus.Text = ""
            loUsrKRADetails.lethkranationality.EditValue = ""
            loUsrKRADetails.lethkranationality.Text = ""
            loUsrKRADetails.lethkraoccupation.EditValue = ""
            loUsrKRADetails.lethkraoccupation.Text = ""
            loUsrKRADetails.lethkrapanexmpcateg.EditValue = ""
            loUsrKRADetails.lethkrapanexmpcateg.Text = ""
            loUsrKRADetails.lethkrapanid.EditValue = ""
            loUsrKRADetails.lethkrapanid.Text = ""
            loUsrKRADetails.lethkrapfraddproof.EditValue = ""
            loUsrKRADetails.lethkrapfraddproof.Text = ""
            loUsrKRADetails.ctxtthkrapfrrefid.Text = ""
            loUsrKRADetails.lethkrapfrcountry.EditValue = ""
            loUsrKRADetails.lethkrapfrcountry.Text = ""
            loUsrKRADetails.lethkrapfrstate.EditValue = ""
            loUsrKRADetails.lethkrapfrstate.Text = ""
            loUsrKRADetails.lethkrapoliticalconn.EditValue = ""
            loUsrKRADetails.lethkrapoliticalconn.Text = ""
            loUsrKRADetails.lethkraresproof.EditValue = ""
            loUsrKRADetails.lethkraresproof.Text = ""
            loUsrKRADetails.lethkraresstatus.EditValue = ""
            loUsrKRADetails.lethkraresstatus.Text = ""
            loUsrKRADetails.lethkrapancopyattached.EditValue = ""
            loUsrKRADetails.lethkrapancopyattached.Text = ""
            loUsrKRADetails.lethkrapanexempted.EditValue = ""
            loUsrKRADetails.lethkrapanexempted.Text = ""
            loUsrKRADetails.lethkragender.EditValue = ""
            loUsrKRADetails.lethkragender.Text = ""
            loUsrKRADetails.lethkraothernationality.EditValue = ""
            ' The date editors are emptied through Text, as in the other place-three clearings,
            ' whether they still hold holder 3's dates or were already emptied by an earlier move.
            loUsrKRADetails.ddpthkraipvdt.Text = ""

            loUsrKRADetails.ddpthkranetworthdt.Text = ""
            loUsrKRADetails.ddpthkracorraddproofdt.Text = ""
            loUsrKRADetails.ddpthkrapfraddproofdt.Text = ""

            ' Example with three holders and all three boxes ticked: the loop's first pass takes
            ' the ElseIf, moving holder 2 to place one and emptying place two. The second pass and
            ' the second-holder check then find place two blank and do nothing, and this block
            ' empties holder 3, so holder 2 remains alone in place one.
            loUsrKRADetails.ctxtkra3PlaceofBirth.Text = ""
            loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue = ""
            loUsrKRADetails.lethkraAcHolderTypeFlag.Text = ""
            loUsrKRADetails.lethAcHolderType.EditValue = ""
            loUsrKRADetails.lethAcHolderType.Text = ""
            loUsrKRADetails.lethAcTypeCentralKyc.EditValue = ""
            loUsrKRADetails.lethAcTypeCentralKyc.Text = ""
            loUsrKRADetails.lethFatherSpouseFlag.EditValue = ""
            loUsrKRADetails.lethFatherSpouseFlag.Text = ""
            loUsrKRADetails.lethFatherSpousePrefix.EditValue = ""
            loUsrKRADetails.lethFatherSpousePrefix.Text = ""
            loUsrKRADetails.lethCountryofIncorporation.EditValue = ""
            loUsrKRADetails.lethCountryofIncorporation.Text = ""
            loUsrKRADetails.lethCountryofResidence.EditValue = ""
            loUsrKRADetails.lethCountryofResidence.Text = ""
            loUsrKRADetails.lethIdentificationType.EditValue = ""
            loUsrKRADetails.lethIdentificationType.Text = ""
            loUsrKRADetails.ctxtthTaxIdNumber.Text = ""
            loUsrKRADetails.lethTINIssuingCountry.EditValue = ""
            loUsrKRADetails.lethTINIssuingCountry.Text = ""
            loUsrKRADetails.lethPermanentAddressType.EditValue = ""
            loUsrKRADetails.lethPermanentAddressType.Text = ""
            loUsrKRADetails.lethCorrAddressType.EditValue = ""
            loUsrKRADetails.lethCorrAddressType.Text = ""
            loUsrKRADetails.lethRiskCategory.EditValue = ""
            loUsrKRADetails.lethRiskCategory.Text = ""

            loUsrKRADetails.ctxtthIPVBranch.Text = ""
            loUsrKRADetails.ctxtthIPVEMPCode.Text = ""
            loUsrKRADetails.ddpthkycDeclarationDate.Text = ""
            loUsrKRADetails.ctxtthDeclarationplace.Text = ""
            loUsrKRADetails.ctxtthGenmothername.Text = ""
            loUsrKRADetails.ctxtckycno3.Text = ""
            loUsrKRADetails.lethckycidproof.EditValue = ""
            loUsrKRADetails.lethckycidproof.Text = ""
            loUsrKRADetails.ctxtthkraEID.Text = ""


            ' This is the routine's last step, so no later test here reads the emptied third name,
            ' but the next call of this routine sees place three as absent.
            loUsrKRADetails.ctxtldthnameasperPAN.Text = ""
            loUsrKRADetails.ctxtthfnameaspan.Text = ""
            loUsrKRADetails.ctxtthmnameaspan.Text = ""
            loUsrKRADetails.ctxtthlnameaspan.Text = ""
            loUsrKRADetails.ctxtThRelId.Text = ""
            loUsrKRADetails.ctxtthkravid.Text = ""
            loUsrKRADetails.ctxt3rdHolderKrastatus.Text = ""
            loUsrKRADetails.ddpTHIncomedate.Text = ""
            loUsrKRADetails.lethkraupdatetype.EditValue = ""
            loUsrKRADetails.lethkraupdatetype.Text = ""

            loUsrKRADetails.chkthkracustomer.CheckState = CheckState.Unchecked
            loUsrKRADetails.chkthkramodified.Checked = False
            '*****FATCA****
            loUsrFATCADet.leFatcaTHIDProof1.EditValue = ""
            ' The third holder's first-index FATCA ID proof, tax residence and taxpayer ID are
            ' emptied together with its KRA fields, so the two controls agree that place three is
            ' empty.
            loUsrFATCADet.leFatcaTHIDProof1.Text = ""
            loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = ""
            loUsrFATCADet.leFatcaTHTaxResidence1.Text = ""
            loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = ""
        End If

    End Sub


End Class
