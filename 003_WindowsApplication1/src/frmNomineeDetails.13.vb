' Fills the nominee section of this DevExpress form with the CDSL nominee and guardian details of
' the client typed into the client code box. One method runs the same lookup query up to three
' times, changing only the nominee number it passes (1, 2, then 3), and copies the first row of
' each result into the matching first, second or third nominee controls. The form-level table
' dtNomineeDetails is shared between the three steps: it is cleared and reloaded before each
' query, and after the method it still holds the last table loaded. The second and third queries
' run only when the first one returns at least one row. Option Compare Text makes every string "="
' below case-insensitive, so "y" passes the "Y" checks and "true" passes the True.ToString checks.
Option Compare Text

Imports CCMService

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Builds and runs the nominee 1 query, fills the first nominee and guardian controls, and then
    ''' repeats the load for nominees 2 and 3 inside a second Try. Each query string comes from
    ''' objCDSL.getcdslnomineedetails and is run through GetDataTable against _CDSLEnvironment. Only
    ''' Rows(0) of each table is read, so any extra rows are ignored. If a nominee has no rows, its
    ''' controls are not cleared and keep whatever text an earlier call left there. Errors go to
    ''' SetException and end the method. They are never rethrown, so the caller cannot tell a failed
    ''' load from a client who has no nominees.
    ''' </summary>
    Public Sub ShowCDSLRecord(ByVal ccomclno As String)
        Dim dtNomineeDetails1 As DataTable
        Dim strQry, strQry2, strQry3 As String
        Dim cls As New LDcommonFunctions
        Dim j As Integer = 0
        Try
            ' The client code is trimmed before it is passed, so leading or trailing spaces typed
            ' into ctxtclientcode do not change the lookup. The fifth argument, 1, selects the
            ' first nominee. The later calls pass 2 and 3 and are otherwise identical.
            strQry = objCDSL.getcdslnomineedetails(pBroking, 1, ctxtclientcode.Text.Trim, Clientcode, 1, _CDSLEnvironment) ''Quering the database if record found.
            ' The result is stored in the form-level field rather than a local, so code elsewhere
            ' in the class that reads dtNomineeDetails sees this table until it is replaced
            ' further down.
            dtNomineeDetails = GetDataTable(strQry, _CDSLEnvironment)
            ' DataTable is a reference type, so this gives a second name to the same table, not a
            ' copy. When the field is later set to Nothing, this local still reaches the first
            ' nominee's data.
            dtNomineeDetails1 = dtNomineeDetails
            ' A Nothing result means the query returned no table. The method then exits through
            ' the Else branch without querying nominees 2 or 3.
            If Not dtNomineeDetails Is Nothing Then
                ' An empty first result also exits early, so a client with no first nominee never
                ' has the second and third nominee queries run.
                If dtNomineeDetails1.Rows.Count > 0 Then
                    ' This inner Try covers only the first nominee's fields. A failure here is
                    ' reported and ends the method before the guardian-group check and the later
                    ' queries.
                    Try
                        ' The lookup lists are filled before any EditValue is assigned below, so
                        ' the country, relationship, status and flag lookups hold their
                        ' id/description lists by the time their ids are set.
                        FillCDSLLookup()
                        ' ToString on a database null gives an empty string. A missing column
                        ' value therefore shows as a blank box here instead of raising an error,
                        ' and Trim removes any padding the column returns.
                        ctxtcdslnmguardianfirstname.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianFirstNm).ToString.Trim
                        ctxtcdslnmguardianmiddlename.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianMidNm).ToString.Trim
                        ctxtcdslnmguardianlastname.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianLastNm).ToString.Trim
                        ctxtcdslnmguardianaddress1.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianAddress1).ToString.Trim
                        ctxtcdslnmguardianaddress2.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianAddress2).ToString.Trim
                        ctxtcdslnmguardianaddress3.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianAddress3).ToString.Trim
                        ctxtcdslnmguardiancity.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianCity).ToString.Trim
                        ' The box shows whatever ccFunctions.shownumeric4scvg returns for a
                        ' PAN-type field, not the stored value itself. The next line keeps the raw
                        ' trimmed value in AccessibleDescription, so code that needs the real PAN
                        ' should read it from there and not from Text.
                        ctxtcdslnmguardianpan.Text = ccFunctions.shownumeric4scvg((Fieldtype.pPAN), dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianPANNo).ToString.Trim)
                        ' AccessibleDescription is used here as a holder for the unaltered value
                        ' behind the displayed text. The same pattern is repeated for every PAN,
                        ' email and UID box in all three nominee sets.
                        ctxtcdslnmguardianpan.Properties.AccessibleDescription = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianPANNo).ToString.Trim    ''CDSL Guardian PAN
                        ctxtcdslnmguardianpin.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianPIN).ToString.Trim
                        ctxtcdslnomineefirstname.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeFirstNm).ToString.Trim
                        ctxtcdslnomineemiddlename.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeMidNm).ToString.Trim
                        ctxtcdslnomineelastname.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeLastNm).ToString.Trim
                        ctxtcdslnomineeaddress1.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeAddress1).ToString.Trim
                        ctxtcdslnomineeaddress2.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeAddress2).ToString.Trim
                        ctxtcdslnomineeaddress3.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeAddress3).ToString.Trim
                        ctxtcdslnomineecity.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeCity).ToString.Trim
                        ctxtcdslnomineepan.Text = ccFunctions.shownumeric4scvg((Fieldtype.pPAN), dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineePanNo).ToString.Trim)
                        ctxtcdslnomineepan.Properties.AccessibleDescription = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineePanNo).ToString.Trim      ''CDSL Nominee PAN
                        ctxtcdslnomineepin.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineePIN).ToString.Trim
                        ' The guardian state code goes straight into Text. The nominee state, set
                        ' further down, also gets an EditValue.
                        ctxtcdslnmguardianstate.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianStatecode).ToString.Trim
                        ' The country column is written to both EditValue and Text from the same
                        ' value, so id and display text are identical. Relationship and status,
                        ' further down, take their Text from a separate description column
                        ' instead.
                        lecdslnmguardiancountry.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianCountry).ToString.Trim
                        lecdslnmguardiancountry.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianCountry).ToString.Trim
                        lecdslnomineecountry.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeCountry).ToString.Trim
                        lecdslnomineecountry.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeCountry).ToString.Trim
                        ' The nominee state control receives both EditValue and Text from the
                        ' state code column, in the same way as the country lookups above.
                        ctxtcdslnomineestate.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeStatecode).ToString.Trim
                        ctxtcdslnomineestate.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeStatecode).ToString.Trim
                        ctxtcdslnomfaxno.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeFaxNo).ToString.Trim
                        ' If the stored ISD text equals True.ToString, which is "True" and matched
                        ' case-insensitively under Option Compare Text, the box is left blank. Any
                        ' other value is shown trimmed. For example, "TRUE" gives "" and "91"
                        ' gives "91".
                        ctxtcdslnomISDno.Text = IIf(dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeISD).ToString.Trim = True.ToString, "", dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeISD).ToString.Trim)
                        ' The value is trimmed, then compared with "Y" without regard to case. "
                        ' y" and "Y" both tick the box, while "N", an empty string or a database
                        ' null leave it unticked.
                        chkcdslnomuidverify.Checked = IIf(dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeVerify).ToString.Trim = "Y", True, False)
                        ' IsDate is tested on the raw cell value. A database null or text that
                        ' does not parse as a date blanks the picker instead of letting the
                        ' DateTime assignment below fail.
                        If IsDate(dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeDOB)) = False Then ''Nominee DOB
                            ddpcdslnomineedob.Text = ""
                        Else
                            ' The cell is assigned to DateTime through VB's implicit conversion.
                            ' This is reached only after IsDate has accepted the value.
                            ddpcdslnomineedob.DateTime = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeDOB)
                        End If
                        ' The setup date follows the same rule as the date of birth: unparseable
                        ' or null values blank the picker.
                        If IsDate(dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeSetUpDate)) = False Then ''Nominee Setup Date
                            ddpcdslnomineesetupdt.Text = ""
                        Else
                            ddpcdslnomineesetupdt.DateTime = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeSetUpDate)
                        End If
                        '------------------ Nominee Minor Flag --------------------
                        If dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeMinorFlag).ToString() = "221013" Then
                            ' The flag column is compared without Trim, so only an exact "221013"
                            ' ticks the box. Padded text such as "221013 " leaves it unticked.
                            chkcdslnomineeminorflag.CheckState = CheckState.Checked
                        Else
                            chkcdslnomineeminorflag.CheckState = CheckState.Unchecked
                        End If
                        ctxtcdslnomineeEmail.Text = ccFunctions.shownumeric4scvg((Fieldtype.pEmailID), dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeEmail).ToString.Trim)
                        ctxtcdslnomineeEmail.Properties.AccessibleDescription = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeEmail).ToString.Trim   ''CDSL Nominee email
                        ctxtcdslnomineePhone.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineePhone).ToString.Trim                               ''CDSL Nominee Phone No.
                        ' The UID's raw value is stored untrimmed, unlike the PAN and email
                        ' holders, which are trimmed. The displayed text on the next line is
                        ' trimmed before it is passed to shownumeric4scvg.
                        ctxtcdslnomineeuid.Properties.AccessibleDescription = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeARNNo).ToString
                        ctxtcdslnomineeuid.Text = ccFunctions.shownumeric4scvg((Fieldtype.pUID), dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeARNNo).ToString.Trim) 'CDSL Nominee UID
                        ' The relationship id goes to EditValue, and the next line sets Text from
                        ' the separate description column. The lookup therefore shows the stored
                        ' description text.
                        lecdslnomrelation.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeRelationship).ToString.Trim
                        lecdslnomrelation.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeRelationshipText).ToString.Trim
                        ' The residual flag uses one column for both EditValue and Text, so the
                        ' displayed text is the flag code itself.
                        lecdslnomresidualflag.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeResidualFlag).ToString.Trim
                        lecdslnomresidualflag.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeResidualFlag).ToString.Trim
                        ' The share percentage is copied as text with no numeric parsing, so any
                        ' value the column holds, including blank, is shown as it stands.
                        ctxtcdslnomperofshares.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeSharePercentage).ToString.Trim
                        ' The guardian relationship, residual flag and share take the same
                        ' id-plus-description pattern as the nominee's own relationship fields
                        ' above.
                        lecdslgurrelation.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeGurRelationship).ToString.Trim                   'CDSL Nominee Guardian Relationship
                        lecdslgurrelation.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeGurRelationshipText).ToString.Trim
                        lecdslgurresidualflag.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGurRelationshipRF).ToString.Trim
                        lecdslgurresidualflag.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGurRelationshipRFText).ToString.Trim
                        ctxtcdslgurperofshares.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeGurSharePercentage).ToString.Trim 'CDSL Guardian Share
                        ' The nominee status id and its description come from two columns, just as
                        ' relationship does. The same applies to the guardian status two lines
                        ' below.
                        lecdslnomstatus.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeStatus).ToString.Trim
                        lecdslnomstatus.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeStatusText).ToString.Trim
                        ctxtcdslnomReasoncode.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeReasonCode).ToString.Trim  'CDSL Nominee Reason code
                        lecdslnmguarstatus.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarStatus).ToString.Trim
                        lecdslnmguarstatus.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarStatusText).ToString.Trim
                        ctxtcdslnmguarReasoncode.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarReasoncode).ToString.Trim
                        ctxtcdslnomguruid.Properties.AccessibleDescription = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarARN).ToString
                        ctxtcdslnomguruid.Text = ccFunctions.shownumeric4scvg((Fieldtype.pUID), dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarARN).ToString.Trim)
                        ctxtcdslNomGuarIsdno1.Text = IIf(dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianISD).ToString.Trim = True.ToString, "", dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuardianISD).ToString.Trim)
                        ctxtcdslNomGuarPhone.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarPhone).ToString.Trim
                        ctxtcdslnmguarfax.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarFax).ToString.Trim
                        ctxtcdslnmguaremail.Text = ccFunctions.shownumeric4scvg((Fieldtype.pEmailID), dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarEmail).ToString.Trim)
                        ctxtcdslnmguaremail.Properties.AccessibleDescription = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarEmail).ToString.Trim
                        chkcdslnmguaruidverify.Checked = IIf(dtNomineeDetails1.Rows(0)(CDSLFields.CDSLGuarUIDVerify).ToString.Trim = "Y", True, False)
                        ' The product value is not trimmed, unlike most fields, so any padding in
                        ' the column stays in the box.
                        ntxtcdslproduct.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLProduct).ToString
                        ' The account status and sub-status are read only from the first nominee's
                        ' row. The second and third nominee loads do not touch these controls.
                        lecdslcuststatus.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLAccStatus).ToString.Trim   'CDSL Account status
                        lecdslcuststatus.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLAccStatustext).ToString.Trim   'CDSL Account status text 
                        lecdslcustsubstatus.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLAccSubStatus).ToString.Trim
                        lecdslcustsubstatus.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLAccSubStatusText).ToString.Trim
                        ctxtcdslnomineeDriving.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeDrivingLic).ToString.Trim
                        ctxtcdslnomineePassport.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineePassport).ToString.Trim
                        ' For the incapacity lookup, Text is assigned before EditValue, the
                        ' reverse of the order used for the other lookups, and both take the same
                        ' column value.
                        lecdslincap.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeIncap).ToString.Trim
                        lecdslincap.EditValue = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeIncap).ToString.Trim
                        ctxtcdslfhothrel.Text = dtNomineeDetails1.Rows(0)(CDSLFields.CDSLNomineeOtherRel).ToString.Trim
                    Catch ex As Exception
                        ' Returning here skips the guardian-group check and the second and third
                        ' nominee queries. A bad value in the first nominee's row therefore leaves
                        ' the other two sets unfilled.
                        SetException(ex, Nothing)
                        Exit Sub
                    End Try
                    Try
                        ' The check reads the picker's display text, not a date value. It matches
                        ' either the blank set above when the DOB was not a date, or display text
                        ' that equals the literal exactly in the editor's format. When it matches,
                        ' the whole guardian group is disabled. This method only ever disables the
                        ' group and has no branch that enables it.
                        If ddpcdslnomineedob.Text = "" Or ddpcdslnomineedob.Text = "11/11/1111" Then
                            grpcdslnomineeguardian.Enabled = False
                        End If
                        ' The shared field is cleared before it is reloaded. dtNomineeDetails1
                        ' still points to the first table, so clearing the field does not lose it.
                        dtNomineeDetails = Nothing
                        ' Identical to the first query except that the nominee number is 2.
                        strQry2 = objCDSL.getcdslnomineedetails(pBroking, 1, ctxtclientcode.Text.Trim, Clientcode, 2, _CDSLEnvironment) ''Quering the database if record found.
                        dtNomineeDetails = GetDataTable(strQry2, _CDSLEnvironment)
                        ' No table, or an empty one, means there is no second nominee. In that
                        ' case its controls are left as they were, and the code goes straight on
                        ' to the third nominee.
                        If Not dtNomineeDetails Is Nothing Then
                            If dtNomineeDetails.Rows.Count > 0 Then
                                Dim dtNomineeDetails2 As DataTable
                                dtNomineeDetails2 = dtNomineeDetails
                                ' The lookup lists are refilled before the second nominee's
                                ' EditValue assignments, repeating the ordering used for the first
                                ' nominee.
                                FillCDSLLookup() ''Filling Combo with Id and Description value
                                ctxtcdsl2ndnomfirstname.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeFirstNm).ToString.Trim
                                ctxtcdsl2ndnommiddlename.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeMidNm).ToString.Trim
                                ctxtcdsl2ndnomlastname.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeLastNm).ToString.Trim
                                ctxtcdsl2ndnomaddress1.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeAddress1).ToString.Trim
                                ctxtcdsl2ndnomaddress2.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeAddress2).ToString.Trim
                                ctxtcdsl2ndnomaddress3.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeAddress3).ToString.Trim
                                ctxtcdsl2ndnomcity.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeCity).ToString.Trim
                                ctxtcdsl2ndnompan.Text = ccFunctions.shownumeric4scvg((Fieldtype.pPAN), dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineePanNo).ToString.Trim) 'CDSL Nominee PAN
                                ctxtcdsl2ndnompan.Properties.AccessibleDescription = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineePanNo).ToString.Trim
                                ctxtcdsl2ndnompin.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineePIN).ToString.Trim
                                ctxtcdsl2ndnomstate.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeStatecode).ToString.Trim
                                lecdsl2ndnomcountry.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeCountry).ToString.Trim
                                lecdsl2ndnomcountry.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeCountry).ToString.Trim
                                ' The "other relationship" text for the second nominee is set
                                ' early here. For the first and third nominees it is set near the
                                ' end of their blocks.
                                ctxtcdslshreloth.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeOtherRel).ToString.Trim
                                ' Date handling matches the first nominee: a null or non-date
                                ' value blanks the picker.
                                If IsDate(dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeDOB)) = False Then 'Nominee DOB
                                    ddpcdsl2ndnomdob.Text = ""
                                Else
                                    ddpcdsl2ndnomdob.DateTime = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeDOB)
                                End If
                                If IsDate(dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeSetUpDate)) = False Then 'Nominee Setup Date
                                    ddpcdsl2ndnomsetupdt.Text = ""
                                Else
                                    ddpcdsl2ndnomsetupdt.DateTime = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeSetUpDate)
                                End If
                                '-----------------------Nominee Minor Flag-------------------------------
                                If dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeMinorFlag).ToString() = "221013" Then
                                    ' This is ticked only when the untrimmed flag text is exactly
                                    ' "221013", the same rule as for the first nominee.
                                    chkcdsl2ndnomminor.CheckState = CheckState.Checked
                                Else
                                    chkcdsl2ndnomminor.CheckState = CheckState.Unchecked
                                End If
                                ctxtcdsl2ndnomEmail.Text = ccFunctions.shownumeric4scvg((Fieldtype.pEmailID), dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeEmail).ToString.Trim)
                                ctxtcdsl2ndnomEmail.Properties.AccessibleDescription = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeEmail).ToString.Trim      ''CDSL Nominee email
                                ctxtcdsl2ndnomPhone.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineePhone).ToString.Trim  ''CDSL Nominee Phone No.
                                ctxtcdsl2ndnomuid.Properties.AccessibleDescription = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeARNNo).ToString
                                ctxtcdsl2ndnomuid.Text = ccFunctions.shownumeric4scvg((Fieldtype.pUID), dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeARNNo).ToString.Trim) 'CDSL Nominee UID
                                lecdslshnomrelation.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeRelationship).ToString.Trim
                                lecdslshnomrelation.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeRelationshipText).ToString.Trim
                                lecdslshnomresidualflag.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeResidualFlag).ToString.Trim
                                lecdslshnomresidualflag.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeResidualFlag).ToString.Trim
                                ctxtcdslshnomperofshares.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeSharePercentage).ToString.Trim
                                ctxtcdsl2ndnmDriving.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeDrivingLic).ToString.Trim
                                ctxtcdsl2ndnmpassport.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineePassport).ToString.Trim
                                ctxtcdsl2ndnmguarfirstname.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianFirstNm).ToString.Trim
                                ctxtcdsl2ndnmguarmiddlename.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianMidNm).ToString.Trim
                                ctxtcdsl2ndnmguarlastname.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianLastNm).ToString.Trim
                                ctxtcdsl2ndnmguaraddress1.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianAddress1).ToString.Trim
                                ctxtcdsl2ndnmguaraddress2.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianAddress2).ToString.Trim
                                ctxtcdsl2ndnmguaraddress3.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianAddress3).ToString.Trim
                                ctxtcdsl2ndnmguarcity.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianCity).ToString.Trim
                                ctxtcdsl2ndnmguarpan.Text = ccFunctions.shownumeric4scvg((Fieldtype.pPAN), dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianPANNo).ToString.Trim)  'CDSL Guardian PAN
                                ctxtcdsl2ndnmguarpan.Properties.AccessibleDescription = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianPANNo).ToString.Trim
                                ctxtcdsl2ndnmguarpin.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianPIN).ToString.Trim
                                ctxtcdsl2ndnmguardianstate.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianStatecode).ToString.Trim
                                lecdsl2ndnmguarcountry.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianCountry).ToString.Trim
                                lecdsl2ndnmguarcountry.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianCountry).ToString.Trim
                                lecdslshgurrelation.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeGurRelationship).ToString.Trim  ''CDSL Nominee Guardian Relationship
                                lecdslshgurrelation.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeGurRelationshipText).ToString.Trim
                                lecdslshgurresidualflag.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGurRelationshipRF).ToString.Trim
                                lecdslshgurresidualflag.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGurRelationshipRFText).ToString.Trim
                                ctxtcdslshgurperofshares.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeGurSharePercentage).ToString.Trim  'CDSL Guardian Share
                                leshcdslincap.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeIncap).ToString.Trim
                                leshcdslincap.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeIncap).ToString.Trim
                                ' This runs after the second nominee's DOB picker was set above,
                                ' so it sees that nominee's date, not the first nominee's. A blank
                                ' or literal-matching display text disables only the second
                                ' guardian group.
                                If ddpcdsl2ndnomdob.Text = "" Or ddpcdsl2ndnomdob.Text = "11/11/1111" Then
                                    grpcdsl2ndNmguardiandet.Enabled = False
                                End If
                                lecdsl2nmstatus.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeStatus).ToString.Trim
                                lecdsl2nmstatus.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeStatusText).ToString.Trim
                                ctxtcdsl2ndnomReasoncode.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeReasonCode).ToString.Trim  'CDSL Nominee Reason code
                                lecdsl2ndnmguarstatus.EditValue = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarStatus).ToString.Trim
                                lecdsl2ndnmguarstatus.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarStatusText).ToString.Trim
                                ctxtcdsl2ndnmguarReasoncode.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarReasoncode).ToString.Trim
                                ctxtcdsl2ndnomguruid.Properties.AccessibleDescription = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarARN).ToString
                                ctxtcdsl2ndnomguruid.Text = ccFunctions.shownumeric4scvg((Fieldtype.pUID), dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarARN).ToString.Trim) 'CDSL Guardian UID
                                ' The ISD box is blanked when the stored text is "True" in any
                                ' case, and otherwise shows the trimmed value. The guardian ISD a
                                ' few lines below follows the same rule.
                                ctxtcdsl2ndnomIsdno.Text = IIf(dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeISD).ToString.Trim = True.ToString, "", dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeISD).ToString.Trim) 'CDSL Nominee ISD
                                ctxtcdsl2ndnomFax.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeFaxNo).ToString.Trim 'CDSL Nominee Fax
                                chkcdsl2ndnomuidverify.Checked = IIf(dtNomineeDetails2.Rows(0)(CDSLFields.CDSLNomineeVerify).ToString.Trim = "Y", True, False) 'CDSL Nominee UID verify
                                ctxtcdsl2ndnomgurphone.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarPhone).ToString.Trim 'CDSL Guardian Phone
                                ctxtcdsl2ndnomgurisdno.Text = IIf(dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianISD).ToString.Trim = True.ToString, "", dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuardianISD).ToString.Trim) 'CDSL Guardian ISD
                                ctxtcdsl2ndnomgurFax.Text = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarFax).ToString.Trim 'CDSL Guardian Fax
                                ctxtcdsl2ndnomgurEmail.Text = ccFunctions.shownumeric4scvg((Fieldtype.pEmailID), dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarEmail).ToString.Trim)
                                ctxtcdsl2ndnomgurEmail.Properties.AccessibleDescription = dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarEmail).ToString.Trim 'CDSL Guardian Email
                                CHKcdsl2ndnmguruidverify.Checked = IIf(dtNomineeDetails2.Rows(0)(CDSLFields.CDSLGuarUIDVerify).ToString.Trim = "Y", True, False) 'CDSL Guardian UID Verify
                                ' Only the local name is cleared. The field still points to this
                                ' table until it is reset just below.
                                dtNomineeDetails2 = Nothing
                            End If
                        End If
                        ' The field is cleared even when the second query returned nothing, so
                        ' each stage starts from Nothing before GetDataTable runs.
                        dtNomineeDetails = Nothing
                        ' Identical to the earlier queries except that the nominee number is 3.
                        strQry3 = objCDSL.getcdslnomineedetails(pBroking, 1, ctxtclientcode.Text.Trim, Clientcode, 3, _CDSLEnvironment)
                        dtNomineeDetails = GetDataTable(strQry3, _CDSLEnvironment)
                        ' A missing or empty third result leaves the third nominee's controls
                        ' unchanged and falls through to the end of the Try.
                        If Not dtNomineeDetails Is Nothing Then
                            If dtNomineeDetails.Rows.Count > 0 Then
                                Dim dtNomineeDetails3 As DataTable
                                dtNomineeDetails3 = dtNomineeDetails
                                ' The lookup lists are refilled once more before the third
                                ' nominee's EditValue assignments.
                                FillCDSLLookup() ''Filling Combo with Id and Description value
                                ctxtcdsl3rdnomfirstname.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeFirstNm).ToString.Trim ''CDSL Third Nominee First Name
                                ctxtcdsl3rdnommiddlename.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeMidNm).ToString.Trim   'CDSL Third Nominee Middle Name
                                ctxtcdsl3rdnomlastname.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeLastNm).ToString.Trim 'CDSL Third Nominee Last Name
                                ctxtcdsl3rdnomaddress1.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeAddress1).ToString.Trim   'CDSL Third Nominee Address1
                                ctxtcdsl3rdnomaddress2.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeAddress2).ToString.Trim   'CDSL Third Nominee Address2
                                ctxtcdsl3rdnomaddress3.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeAddress3).ToString.Trim   'CDSL Third Nominee Address3
                                ctxtcdsl3rdnomcity.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeCity).ToString.Trim           'CDSL Third Nominee City
                                ctxtcdsl3rdnompan.Text = ccFunctions.shownumeric4scvg((Fieldtype.pPAN), dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineePanNo).ToString.Trim) 'CDSL Third Nominee PAN
                                ctxtcdsl3rdnompan.Properties.AccessibleDescription = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineePanNo).ToString.Trim
                                ctxtcdsl3rdnompin.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineePIN).ToString.Trim            'CDSL Third Nominee PIN
                                ' Unlike the first two nominees, the third nominee's country
                                ' lookup gets only Text, with no EditValue. Its selected id is
                                ' therefore not set from the row.
                                lecdsl3rdnomcountry.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeCountry).ToString.Trim      'CDSL Third Nominee Country
                                ctxtcdsl3rdnomstate.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeStatecode).ToString.Trim     'CDSL Third Nominee Statecode
                                ctxtcdsl3rdnomstate.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeStatecode).ToString.Trim
                                ctxtcdsl3rdnmDrivinglic.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeDrivingLic).ToString.Trim 'CDSL Third Nominee Drivingliccode
                                ctxtcdsl3rdnmpassport.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineePassport).ToString.Trim     'CDSL Third Nominee Passportno
                                ' As with the first nominee, the incapacity lookup gets Text
                                ' before EditValue, both from the same column.
                                lethcdslincap.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeIncap).ToString.Trim
                                lethcdslincap.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeIncap).ToString.Trim               'CDSL Third Nominee Incapable
                                ctxtcdslthreloth.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeOtherRel).ToString.Trim          'CDSL Third Nominee Others
                                ' Date handling is the same as for the other nominees: a null or
                                ' non-date cell blanks the picker.
                                If IsDate(dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeDOB)) = False Then                  'CDSL Third Nominee DOB
                                    ddpcdsl3rdnomdob.Text = ""
                                Else
                                    ddpcdsl3rdnomdob.DateTime = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeDOB)
                                End If
                                If IsDate(dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeSetUpDate)) = False Then    'Third Nominee Setup Date
                                    ddpcdsl3rdnomsetupdt.Text = ""
                                Else
                                    ddpcdsl3rdnomsetupdt.DateTime = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeSetUpDate)
                                End If

                                '------------------------------Nominee Minor Flag-------------------------------
                                If dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeMinorFlag).ToString() = "221013" Then
                                    ' The same exact, untrimmed "221013" comparison decides
                                    ' whether the third nominee's minor box is ticked.
                                    chkcdsl3rdnomminor.CheckState = CheckState.Checked
                                Else
                                    chkcdsl3rdnomminor.CheckState = CheckState.Unchecked
                                End If
                                ctxtcdsl3rdnomEmail.Text = ccFunctions.shownumeric4scvg((Fieldtype.pEmailID), dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeEmail).ToString.Trim) 'CDSL Third Nominee  Email
                                ctxtcdsl3rdnomEmail.Properties.AccessibleDescription = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeEmail).ToString.Trim
                                ctxtcdsl3rdnomPhone.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineePhone).ToString.Trim      'CDSL Third Nominee Phone
                                ' The ISD box is first filled from CDSLNomineeISDNo. Its Text is
                                ' assigned again further down from CDSLNomineeISD under the
                                ' "True"-blanking rule, so that later column decides what the box
                                ' finally shows.
                                ctxtcdsl3rdnomISDno.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeISDNo).ToString.Trim
                                ctxtcdsl3rdnomISDno.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeISDNo).ToString.Trim           'CDSL Third Nominee Isd no
                                ctxtcdsl3rdnomuid.Properties.AccessibleDescription = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeARNNo).ToString
                                ctxtcdsl3rdnomuid.Text = ccFunctions.shownumeric4scvg((Fieldtype.pUID), dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeARNNo).ToString.Trim) 'CDSL Third Nominee UID
                                lecdslthnomrelation.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeRelationship).ToString.Trim 'CDSL Third Nominee Relationship
                                lecdslthnomrelation.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeRelationshipText).ToString.Trim
                                lecdslthnomresidualflag.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeResidualFlag).ToString.Trim
                                lecdslthnomresidualflag.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeResidualFlag).ToString.Trim
                                ctxtcdslthnomperofshares.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeSharePercentage).ToString.Trim  'CDSL Third Nominee Share
                                ctxtcdsl3rdnmguarfirstname.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianFirstNm).ToString.Trim  'CDSL Third Guardian First Name
                                ctxtcdsl3rdnmguarmiddlename.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianMidNm).ToString.Trim    'CDSL Third Guardian Middle Name
                                ctxtcdsl3rdnmguarlastname.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianLastNm).ToString.Trim 'CDSL Third guardian last Name
                                ctxtcdsl3rdnmguaraddress1.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianAddress1).ToString.Trim 'CDSL Third guardian address1
                                ctxtcdsl3rdnmguaraddress2.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianAddress2).ToString.Trim 'CDSL Third guardian address2
                                ctxtcdsl3rdnmguaraddress3.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianAddress3).ToString.Trim 'CDSL Third guardian address3
                                ctxtcdsl3rdnmguarcity.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianCity).ToString.Trim                                      'CDSL Third guardian city
                                ctxtcdsl3rdnmguarpan.Text = ccFunctions.shownumeric4scvg((Fieldtype.pPAN), dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianPANNo).ToString.Trim) 'CDSL Third guardian PAN
                                ctxtcdsl3rdnmguarpan.Properties.AccessibleDescription = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianPANNo).ToString.Trim
                                ctxtcdsl3rdnmguarpin.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianPIN).ToString.Trim          'CDSL Third guardian pin code
                                ' As with the third nominee's own country, the guardian country
                                ' lookup receives only Text here.
                                lecdsl3rdnmguarcountry.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianCountry).ToString.Trim    'CDSL Third guardian country
                                ctxtcdsl3rdnmguardianstate.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianStatecode).ToString.Trim     'CDSL Third guardian state
                                ctxtcdsl3rdnmguardianstate.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianStatecode).ToString.Trim     'CDSL Third guardian state
                                lecdslthgurrelation.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeGurRelationship).ToString.Trim  'CDSL Third Guardian Relationship
                                lecdslthgurrelation.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeGurRelationshipText).ToString.Trim     'CDSL Third Nominee Gurdian Relationship
                                lecdslthgurresidualflag.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGurRelationshipRF).ToString.Trim
                                lecdslthgurresidualflag.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGurRelationshipRFText).ToString.Trim
                                ctxtcdslthgurperofshares.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeGurSharePercentage).ToString.Trim     'CDSL Third Nominee Guardian Share
                                ' This runs after the third nominee's DOB picker is set, so it
                                ' disables only the third guardian group when that nominee's date
                                ' text is blank or matches the literal.
                                If ddpcdsl3rdnomdob.Text = "" Or ddpcdsl3rdnomdob.Text = "11/11/1111" Then
                                    grpcdsl3rdNmguardiandet.Enabled = False
                                End If
                                lecdsl3rdnmstatus.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeStatus).ToString.Trim
                                lecdsl3rdnmstatus.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeStatusText).ToString.Trim
                                ctxtcdsl3rdnomReasoncode.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeReasonCode).ToString.Trim  'CDSL Third Nominee Reason code
                                lecdsl3rdnmguarstatus.EditValue = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarStatus).ToString.Trim
                                lecdsl3rdnmguarstatus.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarStatusText).ToString.Trim
                                ctxtcdsl3rdnmguarReasoncode.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarReasoncode).ToString.Trim
                                ctxtcdsl3rdnomguruid.Properties.AccessibleDescription = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarARN).ToString
                                ctxtcdsl3rdnomguruid.Text = ccFunctions.shownumeric4scvg((Fieldtype.pUID), dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarARN).ToString.Trim) 'CDSL Third Guardian UID
                                ' This assignment replaces the Text set earlier from
                                ' CDSLNomineeISDNo. For example, a stored CDSLNomineeISD of "True"
                                ' ends with an empty box even if the ISDNo column held a number.
                                ctxtcdsl3rdnomISDno.Text = IIf(dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeISD).ToString.Trim = True.ToString, "", dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeISD).ToString.Trim) 'CDSL Third Nominee ISD
                                chkcdsl3rdnomuidverify.Checked = IIf(dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeVerify).ToString.Trim = "Y", True, False) 'CDSL Third Nominee UID verify
                                ctxtcdsl3rdnomFax.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLNomineeFaxNo).ToString.Trim 'CDSL Third Nominee Fax
                                ctxtcdsl3rdnomgurPhone.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarPhone).ToString.Trim 'CDSL Third Guardian Phone
                                ctxtcdsl3rdnomgurISDno.Text = IIf(dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianISD).ToString.Trim = True.ToString, "", dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuardianISD).ToString.Trim) 'CDSL Third Guardian ISD
                                chkcdsl3rdnomguruidverify.Checked = IIf(dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarUIDVerify).ToString.Trim = "Y", True, False) 'CDSL Third Guardian UID Verify
                                ctxtcdsl3rdnomgurFax.Text = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarFax).ToString.Trim 'CDSL Third Guardian Fax

                                ctxtcdsl3rdnomgurEmail.Text = ccFunctions.shownumeric4scvg((Fieldtype.pEmailID), dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarEmail).ToString.Trim)
                                ctxtcdsl3rdnomgurEmail.Properties.AccessibleDescription = dtNomineeDetails3.Rows(0)(CDSLFields.CDSLGuarEmail).ToString.Trim 'CDSL Third Guardian Email
                                ' Only the local is cleared. The form field keeps the third table
                                ' after the method returns.
                                dtNomineeDetails3 = Nothing
                            End If
                        End If
                    Catch ex As Exception
                        ' One handler covers both the second and third nominee loads. An error
                        ' while filling the second set therefore prevents the third query from
                        ' running.
                        SetException(ex, Nothing)
                        Exit Sub
                    End Try
                Else
                    ' The first query returned a table with no rows. The method ends with every
                    ' nominee control untouched.
                    Exit Sub
                End If
            Else
                ' The first query returned Nothing. The method ends the same way as when there are
                ' no rows.
                Exit Sub
            End If
            ' This clears only the local alias. The form-level dtNomineeDetails keeps the last
            ' table loaded, or Nothing if the final query returned none.
            dtNomineeDetails1 = Nothing

        Catch ex As Exception
            ' Catches failures outside the inner handlers, such as building or running the first
            ' query, and reports them without rethrowing.
            SetException(ex, Nothing)
        End Try
    End Sub

End Class
