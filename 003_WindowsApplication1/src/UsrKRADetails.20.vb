' Copies the applicant's address-proof entries from this control into the matching proof fields of
' the loUsrLDDetails control, which is reached through LdApplicationObj. ProofGridFill only acts
' when SelectedLdCocoonId is 1, 3, 5 or 7, and it reads two proof sources in a fixed order: the
' correspondence-address proof first, then the permanent-address proof. Both sources write into
' the same target fields, so when both proofs are of the same type, the permanent values replace
' the correspondence values. Any exception is passed to LdApplicationObj.LogError rather than
' raised to the caller. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Each selected proof type decides which group of target fields is filled: a reference number,
    ''' a date and, for most types, a place or provider. Nothing is cleared first, so fields for
    ''' proof types that are not selected keep whatever they held before the call.
    ''' </summary>
    Private Sub ProofGridFill()
        ' The Try covers both blocks, so a failure part-way leaves every assignment made before it
        ' in place.
        Try

            ' Or evaluates all four comparisons rather than short-circuiting, which has no side
            ' effects here. Any other ID, for example 2, skips the whole method body and leaves
            ' the details control untouched.
            If LdApplicationObj.SelectedLdCocoonId = 1 Or LdApplicationObj.SelectedLdCocoonId = 3 _
           Or LdApplicationObj.SelectedLdCocoonId = 5 Or LdApplicationObj.SelectedLdCocoonId = 7 Then


                ' If EditValue is Nothing, the correspondence block is skipped and the permanent
                ' address block still runs.
                If lefhkracorraddressproof.EditValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(lefhkracorraddressproof.EditValue.ToString.Trim) Then

                    ' EditValue is an Object, so each Case is compared by late binding against
                    ' either an eAdd_ProofID member or a raw number. The first matching Case wins,
                    ' and anything unmatched falls to Case Else. For example, an EditValue of
                    ' 1233785 lands in the Electricity Bill branch.
                    Select Case lefhkracorraddressproof.EditValue
                        Case eAdd_ProofID.Passport
                            ' The reference id is trimmed. The place of issue is the state
                            ' lookup's display Text, copied without trimming.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldpassportnumber.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldpassportissueddate.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldplaceofissueofpassport.Text = lefhkracorraddressstate.Text
                        Case eAdd_ProofID.DrivingLicense
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtlddrivinglicensenumber.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddplddrivinglicenseissueddate.DateTime = ddpfhkracorrproofdt.DateTime
                            ' Only the driving-licence branches trim the state text. The other
                            ' branches copy it as displayed.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtlddrivinglicenseplaceofissue.Text = lefhkracorraddressstate.Text.Trim
                        ' These three proof types share one branch and copy only the proof date.
                        ' The reference id is not carried over for them.
                        Case eAdd_ProofID.BankPassbook, eAdd_ProofID.BankStatement, eAdd_ProofID.CashProofEmployer
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldbankstmtdt.DateTime = ddpfhkracorrproofdt.DateTime
                            ' The date editor is disabled only in this correspondence branch. The
                            ' matching permanent branch below sets the date but leaves Enabled
                            ' unchanged.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldbankstmtdt.Enabled = False
                        Case eAdd_ProofID.VoterId
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldvoterid.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldvoteridissueddate.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtvoteridissuedplace.Text = lefhkracorraddressstate.Text
                        Case eAdd_ProofID.RationCard
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldrationcardno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldrationcardissueddate.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldrationcardissuedplace.Text = lefhkracorraddressstate.Text
                        ' The numeric cases must equal the key values that the proof lookup
                        ' supplies for these types. The trailing comments are the only labels they
                        ' carry, so a changed key silently routes that proof to Case Else.
                        Case 1381774 '' Registered Lease Agreement
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldregdleasedt.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseplace.Text = lefhkracorraddressstate.Text
                        Case 1486895 '' Telephone Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldtelephonebillno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldtelephonebilldt.DateTime = ddpfhkracorrproofdt.DateTime
                            ' The service-provider field receives the same reference id as the
                            ' bill number, but without Trim.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldteleserviceprovider.Text = ctxtfhkracorrrefid.Text
                        Case 1233785 '' Electricity Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldelectricitybillno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpelectricitybilldt.DateTime = ddpfhkracorrproofdt.DateTime
                            ' As in the telephone branch, the provider field gets the untrimmed
                            ' reference id.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldeleserviceprovider.Text = ctxtfhkracorrrefid.Text
                        Case 1260494 '' Gas Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldgasbillno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldgasbilldt.DateTime = ddpfhkracorrproofdt.DateTime
                            ' The gas provider field follows the same pattern: untrimmed reference
                            ' id.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldgasserviceprovider.Text = ctxtfhkracorrrefid.Text
                        Case 1260520 '' Registered Sale Deed
                            ' This branch writes into the same lease number, date and place fields
                            ' as case 1381774. Those fields therefore end up holding whichever of
                            ' the two proof types was processed last.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldregdleasedt.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseplace.Text = lefhkracorraddressstate.Text
                        Case 1260525 '' Society Main Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsctymainbillno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldsocietymainbilldt.DateTime = ddpfhkracorrproofdt.DateTime
                            ' The society name field is filled from the state lookup text.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsocietyname.Text = lefhkracorraddressstate.Text
                        Case 1260551 '' Insurance Premium Receipt
                            ' The insurance company name gets the trimmed reference id, and the
                            ' policy number on the next line but one gets the same id untrimmed.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldinsuranceconame.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldinsurancepremiumdt.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldinsurancepolicyno.Text = ctxtfhkracorrrefid.Text
                        Case 1486900 '' Sale Agreement
                            ' The sale agreement number, date and place come from the reference
                            ' id, proof date and state text respectively.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsalesagreementno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldsaleagreementdt.DateTime = ddpfhkracorrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsaleagreementplace.Text = lefhkracorraddressstate.Text
                        ' This catches every proof type not listed above, including any
                        ' eAdd_ProofID member without its own Case.
                        Case Else
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldotherbillno.Text = ctxtfhkracorrrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldotherbilldate.DateTime = ddpfhkracorrproofdt.DateTime
                            ' The test uses the trimmed length, but Substring cuts the untrimmed
                            ' text, and the result is trimmed again. Example: 3 leading spaces
                            ' plus 72 characters gives a trimmed length of 72, which is over 70.
                            ' Substring(0, 70) then takes the 3 spaces plus 67 characters, and
                            ' Trim leaves 67. Substring cannot overrun, because the untrimmed
                            ' length is at least the trimmed length.
                            If Len(Trim(lefhkracorraddressproof.Text)) > 70 Then
                                LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldotherbillprovider.Text = Trim(lefhkracorraddressproof.Text.Substring(0, 70))
                            Else
                                ' At 70 trimmed characters or fewer, the proof type's display text
                                ' is stored whole as the provider.
                                LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldotherbillprovider.Text = Trim(lefhkracorraddressproof.Text)
                            End If
                    End Select
                End If
                ' As with the correspondence check, a Nothing EditValue here skips the block.
                If lefhkraPFRAddproof.EditValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(lefhkraPFRAddproof.EditValue.ToString.Trim) Then

                    ' This block mirrors the correspondence block but reads the PFR reference id,
                    ' date and state controls. It runs second, so for a proof type chosen in both
                    ' places its values are the ones left in the shared target fields.
                    Select Case lefhkraPFRAddproof.EditValue
                        Case eAdd_ProofID.Passport
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldpassportnumber.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldpassportissueddate.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The passport place of issue comes from the permanent-address state
                            ' lookup.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldplaceofissueofpassport.Text = lefhkrapfrstate.Text
                        Case eAdd_ProofID.DrivingLicense
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtlddrivinglicensenumber.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddplddrivinglicenseissueddate.DateTime = ddpfhkrapfrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtlddrivinglicenseplaceofissue.Text = lefhkrapfrstate.Text.Trim
                        ' Here the bank statement date is set, but the editor is not disabled,
                        ' unlike in the correspondence branch.
                        Case eAdd_ProofID.BankPassbook, eAdd_ProofID.BankStatement, eAdd_ProofID.CashProofEmployer
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldbankstmtdt.DateTime = ddpfhkrapfrproofdt.DateTime
                        Case eAdd_ProofID.VoterId
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldvoterid.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldvoteridissueddate.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The voter id, its date and its issued place come from the
                            ' permanent-address controls.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtvoteridissuedplace.Text = lefhkrapfrstate.Text
                        Case eAdd_ProofID.RationCard
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldrationcardno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldrationcardissueddate.DateTime = ddpfhkrapfrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldrationcardissuedplace.Text = lefhkrapfrstate.Text
                        ' Same raw key as in the correspondence block, so both blocks must be
                        ' changed together if the lookup keys change.
                        Case 1381774 '' Registered Lease Agreement
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldregdleasedt.DateTime = ddpfhkrapfrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseplace.Text = lefhkrapfrstate.Text
                        Case 1486895 '' Telephone Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldtelephonebillno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldtelephonebilldt.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The provider field again takes the untrimmed permanent reference id.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldteleserviceprovider.Text = ctxtfhkraPFRrefid.Text
                        Case 1233785 '' Electricity Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldelectricitybillno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpelectricitybilldt.DateTime = ddpfhkrapfrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldeleserviceprovider.Text = ctxtfhkraPFRrefid.Text
                        Case 1260494 '' Gas Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldgasbillno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldgasbilldt.DateTime = ddpfhkrapfrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldgasserviceprovider.Text = ctxtfhkraPFRrefid.Text
                        Case 1260520 '' Registered Sale Deed
                            ' As in the correspondence block, Registered Sale Deed shares the
                            ' lease fields with case 1381774.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldregdleasedt.DateTime = ddpfhkrapfrproofdt.DateTime
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldregdleaseplace.Text = lefhkrapfrstate.Text
                        Case 1260525 '' Society Main Bill
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsctymainbillno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldsocietymainbilldt.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The society name is taken from the permanent-address state text.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsocietyname.Text = lefhkrapfrstate.Text
                        Case 1260551 '' Insurance Premium Receipt
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldinsuranceconame.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldinsurancepremiumdt.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The policy number gets the permanent reference id untrimmed, while
                            ' the company name above gets it trimmed.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldinsurancepolicyno.Text = ctxtfhkraPFRrefid.Text
                        Case 1486900 '' Sale Agreement
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsalesagreementno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldsaleagreementdt.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The sale agreement place comes from the permanent-address state
                            ' lookup.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldsaleagreementplace.Text = lefhkrapfrstate.Text
                        Case Else
                            ' The fallback for unlisted permanent proof types writes into the same
                            ' other-bill fields as the correspondence fallback, replacing its
                            ' values.
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldotherbillno.Text = ctxtfhkraPFRrefid.Text.Trim
                            LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ddpldotherbilldate.DateTime = ddpfhkrapfrproofdt.DateTime
                            ' The same 70-character cap as the correspondence fallback, with the
                            ' same trimmed-test and untrimmed-cut order.
                            If Len(Trim(lefhkraPFRAddproof.Text)) > 70 Then
                                LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldotherbillprovider.Text = Trim(lefhkraPFRAddproof.Text.Substring(0, 70))
                            Else
                                ' Texts of 70 trimmed characters or fewer are copied whole after
                                ' Trim.
                                LdApplicationObj.LdApplicatnTabControlObj.loUsrLDDetails.ctxtldotherbillprovider.Text = Trim(lefhkraPFRAddproof.Text)
                            End If
                    End Select
                End If

            End If
        Catch ex As Exception
            ' The exception is logged with Nothing as the second argument and is not rethrown. An
            ' error in the permanent block therefore leaves the correspondence values already
            ' written, and the caller sees no failure.
            LdApplicationObj.LogError(ex, Nothing)
        End Try
    End Sub


End Class
