' Loads one client's stored eKYC record, keyed by mcformcode, into frmEKYCVerification and the
' user controls it hosts. FillControls first makes eight getEkycData calls, each wrapped in
' checkconnection(True) and checkconnection(False), and keeps Tables(0) of each result in a
' separate table: ldtakyc, the bank-and-income grid rows, the DDP rows, the status row, the
' rejection rows and up to three nominee rows. Only after all fetches does it copy values from
' those tables into text boxes, lookups, date editors, check boxes and grids across the tabs. It
' then ticks the reject boxes of tabs named in the rejection rows, and sets the approve and e-sign
' buttons from the e-sign status. Option Compare Text makes every = comparison of strings in this
' file ignore case, so a flag stored as "y" counts as "Y".
Option Compare Text

Imports CCMService.Common

Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fetches every table first and only then fills controls, so a failed fetch empties just its
    ''' own section and the others still load. A control whose source table is empty, or a date
    ''' editor whose stored value is blank, keeps whatever it showed before this call. Every section
    ''' reads only row 0 of its table, except the DDP grid, which binds all rows, and the rejection
    ''' table, which is scanned in full. mcformcode must already hold the client code, because every
    ''' fetch uses it as the key.
    ''' </summary>
    Private Sub FillControls()

        ' Any exception ends the fill at that statement and goes to the Catch. This includes a
        ' fetch that throws, a result with no tables, a column name the row does not have, or a
        ' date string CDate cannot read. Controls assigned before the failure keep their new
        ' values, and everything after it is left as it was.
        Try
            'complete data clear
            Dim ldtakyc As New DataTable
            ' Every local table starts as an empty DataTable rather than Nothing. When its fetch
            ' fails, the later Rows.Count > 0 test is false and that part of the form is skipped
            ' instead of throwing.
            Dim ldtekycbankandincome As New DataTable
            Dim ldtddp As New DataTable
            Dim ldtstatus As New DataTable
            Dim ldtnominee As New DataTable
            Dim ldtnominee2 As New DataTable '2nd nominee
            Dim ldtnominee3 As New DataTable '3rd nominee
            ' One DataSet variable is reused for every fetch. Only Tables(0) of each result is
            ' kept, so any further tables a call returns are ignored.
            Dim ldscommon As New DataSet
            ' Logs the client code at the start, so the failure messages logged below for this
            ' fill can be matched to the client.
            Logger.WriteLog(LogCategory.Info, "Start FillControls for Client Code " + mcformcode)
            ' Each of the eight fetches is wrapped the same way: checkconnection(True) just before
            ' the call and checkconnection(False) just after it.
            checkconnection(True)
            ' Every fetch passes 2 first and mcformcode as the key. The second argument decides
            ' which table receives the result: 1 ldtakyc, 2 ldtekycbankandincome, 3 ldtddp, 5
            ' ldtstatus, 6 lorejectiondetail, and 7 the nominee tables.
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 1, "", "", mcformcode, 0, "", "")
            checkconnection(False)
            ' A Nothing result is only logged, with the connection object's gcErrormessage text,
            ' and the fill carries on with the next fetch.
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ' The fetched table replaces the empty one created above, so later checks see its
                ' real rows.
                ldtakyc = ldscommon.Tables(0)
            End If
            checkconnection(True)
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 2, "", "", mcformcode, 0, "", "")
            checkconnection(False)
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ldtekycbankandincome = ldscommon.Tables(0)
            End If
            checkconnection(True)
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 3, "", "", mcformcode, 0, "", "")
            checkconnection(False)
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ldtddp = ldscommon.Tables(0)
            End If
            checkconnection(True)
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 5, "", "", mcformcode, 0, "", "")
            checkconnection(False)
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ldtstatus = ldscommon.Tables(0)
            End If

            'rejection field
            checkconnection(True)
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 6, "", "", mcformcode, 0, "", "")
            checkconnection(False)
            ' lorejectiondetail is a form field, not a local. It outlives this call, and when this
            ' fetch fails it still holds whatever table it had before, which the scan at the end
            ' then reads.
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                lorejectiondetail = ldscommon.Tables(0)
            End If

            checkconnection(True)
            ' The three nominee fetches share second argument 7 and differ only in the seventh
            ' argument. Value 1 fills ldtnominee here, and 2 and 3 fill ldtnominee2 and
            ' ldtnominee3 below. Every other fetch passes 0 there.
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 7, "", "", mcformcode, 1, "", "")
            checkconnection(False)
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ldtnominee = ldscommon.Tables(0)
            End If

            '2nd nominee bind
            checkconnection(True)
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 7, "", "", mcformcode, 2, "", "")
            checkconnection(False)
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ldtnominee2 = ldscommon.Tables(0)
            End If

            '3rd nominee bind
            checkconnection(True)
            ldscommon = oCCMGOC.getEkycData(oCCMcon, 2, 7, "", "", mcformcode, 3, "", "")
            checkconnection(False)
            If ldscommon Is Nothing Then
                Logger.WriteLog(LogCategory.Info, "Error in FillControls for getEkycData with a description as " + oCCMcon.gcErrormessage)
            Else
                ldtnominee3 = ldscommon.Tables(0)
            End If


            Dim lcClientname As String
            ' The grid is configured only when the bank-and-income table has rows. With none, the
            ' grid keeps its previous data source and column layout.
            If ldtekycbankandincome.Rows.Count > 0 Then
                lousrAcEkycBankandIncome.GrConMain.DataSource = ldtekycbankandincome
                ' Every column is first made read-only, 120 wide and hidden, so only the nine
                ' columns named below are shown. Any other column the table returns stays hidden.
                For i = 0 To lousrAcEkycBankandIncome.GrVwMain.Columns.Count - 1
                    lousrAcEkycBankandIncome.GrVwMain.Columns(i).OptionsColumn.ReadOnly = True
                    lousrAcEkycBankandIncome.GrVwMain.Columns(i).Width = 120
                    lousrAcEkycBankandIncome.GrVwMain.Columns(i).Visible = False
                Next
                ' The nine shown columns get captions and VisibleIndex values 1 to 9 in sequence,
                ' which fixes their left-to-right order. Field names are matched exactly as
                ' written here, for example "plaform" and "BANK_ACCONT_TYPE".
                lousrAcEkycBankandIncome.GrVwMain.Columns("BENEFICIARY_ACC_NO").Caption = "Bank A/c No"
                lousrAcEkycBankandIncome.GrVwMain.Columns("BENEFICIARY_ACC_NO").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("BENEFICIARY_ACC_NO").VisibleIndex = 1
                lousrAcEkycBankandIncome.GrVwMain.Columns("IFSCCODE").Caption = "IFSC"
                ' IFSC is the only column widened again, from the 120 set in the loop to 150.
                lousrAcEkycBankandIncome.GrVwMain.Columns("IFSCCODE").Width = 150
                lousrAcEkycBankandIncome.GrVwMain.Columns("IFSCCODE").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("IFSCCODE").VisibleIndex = 2
                lousrAcEkycBankandIncome.GrVwMain.Columns("ACC_OPEN_DATE").Caption = "Bank Opening Date"
                lousrAcEkycBankandIncome.GrVwMain.Columns("ACC_OPEN_DATE").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("ACC_OPEN_DATE").VisibleIndex = 3
                lousrAcEkycBankandIncome.GrVwMain.Columns("BANK_ACCONT_TYPE").Caption = "Bank Acc Type"
                lousrAcEkycBankandIncome.GrVwMain.Columns("BANK_ACCONT_TYPE").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("BANK_ACCONT_TYPE").VisibleIndex = 4
                lousrAcEkycBankandIncome.GrVwMain.Columns("plaform").Caption = "Platform"
                lousrAcEkycBankandIncome.GrVwMain.Columns("plaform").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("plaform").VisibleIndex = 5
                lousrAcEkycBankandIncome.GrVwMain.Columns("live_in_servedIn").Caption = "Networth Served In"
                lousrAcEkycBankandIncome.GrVwMain.Columns("live_in_servedIn").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("live_in_servedIn").VisibleIndex = 6
                lousrAcEkycBankandIncome.GrVwMain.Columns("boplatformCode").Caption = "After Market Enabled"
                lousrAcEkycBankandIncome.GrVwMain.Columns("boplatformCode").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("boplatformCode").VisibleIndex = 7
                lousrAcEkycBankandIncome.GrVwMain.Columns("ipvstatus").Caption = "IPV Status"
                lousrAcEkycBankandIncome.GrVwMain.Columns("ipvstatus").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("ipvstatus").VisibleIndex = 8
                lousrAcEkycBankandIncome.GrVwMain.Columns("Districtnm").Caption = "Dis-ability Category"
                lousrAcEkycBankandIncome.GrVwMain.Columns("Districtnm").Visible = True
                lousrAcEkycBankandIncome.GrVwMain.Columns("Districtnm").VisibleIndex = 9
            End If

            lcClientname = ""
            ' Everything down to the matching End If reads row 0 of ldtakyc only. With no rows,
            ' none of the header, basic-detail, profile, address, bank-income, other or trading
            ' controls is touched, and gCemail and gCmobile are not updated.
            If ldtakyc.Rows.Count > 0 Then
                ' Trims each name part and joins the three with single spaces, without dropping
                ' empty parts. For example, first "A", middle blank and last "B" give "A  B" with
                ' two spaces, and three blank parts give two spaces. DBNull parts read as empty
                ' through ToString.
                lcClientname = ldtakyc.Rows(0)("cl_name_2").ToString.Trim + " " & ldtakyc.Rows(0)("cl_name_3").ToString.Trim + " " & ldtakyc.Rows(0)("cl_name_4").ToString.Trim
                ' The form's own name and mobile boxes take the combined name and raw mobile. The
                ' basic-detail control gets the mobile again further down.
                ctxtName.Text = lcClientname
                ctxtMobile.Text = ldtakyc.Rows(0)("mobile").ToString
                ' A blank or DBNull date_of_birth is skipped, as the later dates are, and the date
                ' control is not touched. CDate reads the string using the machine's current
                ' culture.
                If ldtakyc.Rows(0)("date_of_birth").ToString.Trim <> "" Then ddpdateofbirth.DateTime = CDate(ldtakyc.Rows(0)("date_of_birth").ToString())
                ctxtemail.Text = ldtakyc.Rows(0)("email_address").ToString()
                leKycchange.EditValue = ldtakyc.Rows(0)("KycChange").ToString()
                lepannamematch.EditValue = ldtakyc.Rows(0)("PanNameMatchText").ToString()
                lepandobmatch.EditValue = ldtakyc.Rows(0)("Pandobmatch_text").ToString()
                cMemoEditconsent.Text = ldtakyc.Rows(0)("consent_text").ToString()
                ctxtlogintype.Text = ldtakyc.Rows(0)("login_type").ToString()
                ctxtlogintypecode.Text = ldtakyc.Rows(0)("Login_typecode").ToString()
                ' Copied from the text boxes just filled. These form-level fields therefore keep
                ' the email and mobile exactly as loaded, even if the user later edits the boxes.
                gCemail = ctxtemail.Text
                gCmobile = ctxtMobile.Text

                ' The header code box repeats the key this fill used, and the header name box
                ' repeats the combined name built above.
                ctxtClientcode.Text = mcformcode
                ctxtClientName.Text = lcClientname

                ''-- Basic detail tab
                If ldtakyc.Rows(0)("date_of_birth").ToString.Trim <> "" Then lousrAcEkyckYCcheck.ctxtdateofbirth.DateTime = CDate(ldtakyc.Rows(0)("date_of_birth").ToString())
                ' The basic-detail control gets mobile, email and PAN untrimmed, straight from the
                ' row's string form.
                lousrAcEkyckYCcheck.ctxtMobieNumber.Text = ldtakyc.Rows(0)("mobile").ToString()
                lousrAcEkyckYCcheck.ctxtEmailId.Text = ldtakyc.Rows(0)("email_address").ToString()
                lousrAcEkyckYCcheck.ctxtPanNumber.Text = ldtakyc.Rows(0)("pan_number").ToString()

                ' Relation lookups and the family-person text boxes are also filled untrimmed, so
                ' any padding stored in these columns reaches the controls.
                lousrAcEkyckYCcheck.leEmailRelation.EditValue = ldtakyc.Rows(0)("email_relation").ToString
                lousrAcEkyckYCcheck.leMobilerelation.EditValue = ldtakyc.Rows(0)("mobile_relation").ToString
                lousrAcEkyckYCcheck.lenomauthmode.EditValue = ldtakyc.Rows(0)("nom_auth_mode").ToString
                lousrAcEkyckYCcheck.ctxtCityOfBirth.Text = ldtakyc.Rows(0)("birth_city").ToString()
                lousrAcEkyckYCcheck.ctxtmobilefamilyperson.Text = ldtakyc.Rows(0)("MobilerelationOthers").ToString()
                lousrAcEkyckYCcheck.ctxtemailfamilyperson.Text = ldtakyc.Rows(0)("EmailrelationOthers").ToString()

                ' Each of these check boxes is ticked only when its trimmed column equals "Y", in
                ' any case. "N", blank, DBNull or any other text clears it, so refilling the form
                ' never leaves an older tick behind.
                If ldtakyc.Rows(0)("intermediaryGEvidenceCheck").ToString.Trim = "Y" Then
                    lousrAcEkyckYCcheck.chkAuthforinterexchange.Checked = True
                Else
                    lousrAcEkyckYCcheck.chkAuthforinterexchange.Checked = False
                End If
                If ldtakyc.Rows(0)("FaceToFaceComplete").ToString.Trim = "Y" Then
                    lousrAcEkyckYCcheck.chkConfirmation.Checked = True
                Else
                    lousrAcEkyckYCcheck.chkConfirmation.Checked = False
                End If
                If ldtakyc.Rows(0)("onboardingprocess").ToString.Trim = "Y" Then
                    lousrAcEkyckYCcheck.chkauthforfundsecuritirs.Checked = True
                Else
                    lousrAcEkyckYCcheck.chkauthforfundsecuritirs.Checked = False
                End If
                ' marketing_flag drives chkConsentflag on the form itself, not a box on the
                ' basic-detail control like the flags around it.
                If ldtakyc.Rows(0)("marketing_flag").ToString.Trim = "Y" Then
                    chkConsentflag.Checked = True
                Else
                    chkConsentflag.Checked = False
                End If
                If ldtakyc.Rows(0)("us_citizen").ToString.Trim = "Y" Then
                    lousrAcEkyckYCcheck.chkUsCitizen.Checked = True
                Else
                    lousrAcEkyckYCcheck.chkUsCitizen.Checked = False
                End If
                If ldtakyc.Rows(0)("kra_verified").ToString.Trim = "Y" Then
                    lousrAcEkyckYCcheck.chkKraVerified.Checked = True
                Else
                    lousrAcEkyckYCcheck.chkKraVerified.Checked = False
                End If
                If ldtakyc.Rows(0)("digilocker_verified").ToString.Trim = "Y" Then
                    lousrAcEkyckYCcheck.chkdigilockerverified.Checked = True
                Else
                    lousrAcEkyckYCcheck.chkdigilockerverified.Checked = False
                End If
                lousrAcEkycProfile.leNamePrefix.Text = ""
                lousrAcEkycProfile.leNamePrefix.EditValue = ldtakyc.Rows(0)("ln_prefix").ToString.Trim

                ' The profile name boxes take the raw, untrimmed name parts, unlike the combined
                ' name above, which trims each one.
                lousrAcEkycProfile.ctxtFName.Text = ldtakyc.Rows(0)("cl_name_2").ToString()
                lousrAcEkycProfile.ctxtMName.Text = ldtakyc.Rows(0)("cl_name_3").ToString()
                lousrAcEkycProfile.ctxtLName.Text = ldtakyc.Rows(0)("cl_name_4").ToString()
                lousrAcEkycProfile.ctxtNameAsPerPan.Text = ldtakyc.Rows(0)("namepan").ToString()
                ' Some lookups here receive trimmed values and others untrimmed ones. A code
                ' stored with padding reaches its lookup without the padding only on the lines
                ' that call Trim.
                lousrAcEkycProfile.leFatherSpouseFlag.EditValue = ldtakyc.Rows(0)("father_spouse").ToString.Trim
                lousrAcEkycProfile.lefatherspouseprefix.EditValue = ldtakyc.Rows(0)("father_prefix").ToString.Trim

                lousrAcEkycProfile.ctxtFatherHusbandName.Text = ldtakyc.Rows(0)("father_husband_name").ToString()
                lousrAcEkycProfile.ctxtMothersMaidenName.Text = ldtakyc.Rows(0)("mother_name").ToString()
                lousrAcEkycProfile.leGender.EditValue = ldtakyc.Rows(0)("ln_gendercode").ToString()
                lousrAcEkycProfile.leMaritalStatus.EditValue = ldtakyc.Rows(0)("ln_maritstat").ToString.Trim

                lousrAcEkycProfile.leKycNationality.EditValue = ldtakyc.Rows(0)("nationcode").ToString()
                lousrAcEkycProfile.ctxtNationalityOther.Text = ldtakyc.Rows(0)("citizenshipothers").ToString()
                lousrAcEkycProfile.leOccupation.EditValue = ldtakyc.Rows(0)("ln_occupcode").ToString()
                lousrAcEkycProfile.ctxtOtherOccupation.Text = ldtakyc.Rows(0)("ln_occupOthers").ToString()
                lousrAcEkycProfile.ctxtResPhoneNumber.Text = ldtakyc.Rows(0)("phone").ToString()
                lousrAcEkycProfile.leResidentialStatus.EditValue = ldtakyc.Rows(0)("ln_rstatus").ToString.Trim

                ''-- Communication/correspondance address details tab
                lousrEkycAddress.ctxtcorraddline1.Text = ldtakyc.Rows(0)("corraddline1").ToString()
                lousrEkycAddress.ctxtcorraddline2.Text = ldtakyc.Rows(0)("corraddline2").ToString()
                lousrEkycAddress.ctxtcorraddline3.Text = ldtakyc.Rows(0)("corraddline3").ToString()
                lousrEkycAddress.lecorrstate.EditValue = ldtakyc.Rows(0)("corrstatecode").ToString.Trim

                lousrEkycAddress.ctxtcorrcountry.Text = ldtakyc.Rows(0)("corrcountry").ToString()
                lousrEkycAddress.ctxtcorrcity.Text = ldtakyc.Rows(0)("corrcitycode").ToString()
                lousrEkycAddress.ctxtcorrpin.Text = ldtakyc.Rows(0)("corrpincode").ToString()

                lousrEkycAddress.lecorraddproofcode.EditValue = ldtakyc.Rows(0)("corraddproofcode").ToString()
                lousrEkycAddress.ctxtCorraddproofid.Text = ldtakyc.Rows(0)("corraddproofid").ToString()

                ' Issue and expiry dates use the same blank guard as date of birth. A skipped date
                ' leaves the editor showing its earlier value.
                If ldtakyc.Rows(0)("corraddproofissuedate").ToString.Trim <> "" Then lousrEkycAddress.dtpcorrprfissuedate.DateTime = CDate(ldtakyc.Rows(0)("corraddproofissuedate").ToString())
                If ldtakyc.Rows(0)("corraddproofexpiredate").ToString.Trim <> "" Then lousrEkycAddress.dtpcorrprfexpiredate.DateTime = CDate(ldtakyc.Rows(0)("corraddproofexpiredate").ToString())

                ''-- Permanent address details tab
                lousrEkycAddress.ctxtpermaddline1.Text = ldtakyc.Rows(0)("permaddline1").ToString()
                lousrEkycAddress.ctxtpermaddline2.Text = ldtakyc.Rows(0)("permaddline2").ToString()
                lousrEkycAddress.ctxtpermaddline3.Text = ldtakyc.Rows(0)("permaddline3").ToString()
                lousrEkycAddress.lepermstate.EditValue = ldtakyc.Rows(0)("permstatecode").ToString.Trim

                lousrEkycAddress.ctxtpermcountry.Text = ldtakyc.Rows(0)("permcountry").ToString()
                lousrEkycAddress.ctxtPermcity.Text = ldtakyc.Rows(0)("permcitycode").ToString()
                lousrEkycAddress.ctxtperpin.Text = ldtakyc.Rows(0)("permpincode").ToString()

                lousrEkycAddress.lepermaddproofcode.EditValue = ldtakyc.Rows(0)("permaddproofcode").ToString()
                lousrEkycAddress.ctxtpermaddproofid.Text = ldtakyc.Rows(0)("permaddproofid").ToString()

                If ldtakyc.Rows(0)("permaddproofissuedate").ToString.Trim <> "" Then lousrEkycAddress.dtppermprfissuedate.DateTime = CDate(ldtakyc.Rows(0)("permaddproofissuedate").ToString())
                If ldtakyc.Rows(0)("permaddproofexpiredate").ToString.Trim <> "" Then lousrEkycAddress.dtppermprfexpiredate.DateTime = CDate(ldtakyc.Rows(0)("permaddproofexpiredate").ToString())

                ''-- Bank and Income details tab
                lousrAcEkycBankandIncome.leAnnualIncome.EditValue = ldtakyc.Rows(0)("annualincome").ToString()
                lousrAcEkycBankandIncome.ctxtNetworthAmount.Text = ldtakyc.Rows(0)("net_worth").ToString()
                If ldtakyc.Rows(0)("net_worth_dt").ToString.Trim <> "" Then lousrAcEkycBankandIncome.ddpNetworthDate.DateTime = CDate(ldtakyc.Rows(0)("net_worth_dt").ToString())

                lousrAcEkycBankandIncome.leipvflag.EditValue = ldtakyc.Rows(0)("ipvflag").ToString()
                If ldtakyc.Rows(0)("ipvdate").ToString.Trim <> "" Then lousrAcEkycBankandIncome.ddpfhkraipvdate.DateTime = CDate(ldtakyc.Rows(0)("ipvdate").ToString())
                lousrAcEkycBankandIncome.ctxtfhkraIPVPersonname.Text = ldtakyc.Rows(0)("ipvperson").ToString()
                lousrAcEkycBankandIncome.ctxtfhkraIPVDesignation.Text = ldtakyc.Rows(0)("ipvdesignation").ToString()
                lousrAcEkycBankandIncome.ctxtfhkraIPVOrgname.Text = ldtakyc.Rows(0)("orgnamefhtipv").ToString()
                lousrAcEkycBankandIncome.leCorrAddressType.EditValue = ldtakyc.Rows(0)("CorrespondenceAddressType").ToString()
                lousrAcEkycBankandIncome.lePermanentAddressType.EditValue = ldtakyc.Rows(0)("PermanantAddressType").ToString()

                ' Unlike the other dates, KYCPlaceDate is assigned as Text without CDate, so the
                ' editor receives the raw string instead of a converted DateTime.
                If ldtakyc.Rows(0)("KYCPlaceDate").ToString.Trim <> "" Then lousrAcEkycBankandIncome.ddpkycDeclarationDate.Text = ldtakyc.Rows(0)("KYCPlaceDate").ToString()
                lousrAcEkycBankandIncome.ctxtDeclarationplace.Text = ldtakyc.Rows(0)("KYCPlace").ToString()

                ''-- Other details Tab
                lousrAcEkycOthers.ctxtGstNumber.Text = ldtakyc.Rows(0)("GSTRegistrationNumber").ToString()
                lousrAcEkycOthers.leAuthorizationType.EditValue = ldtakyc.Rows(0)("AuthorisationType").ToString.Trim
                If ldtakyc.Rows(0)("AuthorisationDate").ToString.Trim <> "" Then lousrAcEkycOthers.ddpAuthoDate.DateTime = CDate(ldtakyc.Rows(0)("AuthorisationDate").ToString())
                lousrAcEkycOthers.leDocSubmission.EditValue = ldtakyc.Rows(0)("DocumentSubmission").ToString.Trim
                lousrAcEkycOthers.lePoliticallyConn.EditValue = ldtakyc.Rows(0)("Politicallyconnectedperson").ToString()
                lousrAcEkycOthers.leEducation.EditValue = ldtakyc.Rows(0)("Education").ToString.Trim
                lousrAcEkycOthers.lePriorExperience.EditValue = ldtakyc.Rows(0)("PriorExperience").ToString()
                lousrAcEkycOthers.ctxtnyearofcomm.Text = ldtakyc.Rows(0)("nyearofcomm").ToString()
                lousrAcEkycOthers.ctxtnyearofinvestment.Text = ldtakyc.Rows(0)("nyearofinvestment").ToString()

                'Trading Segment tab
                If ldtakyc.Rows(0)("equity_seg_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chkEquity.Checked = True
                Else
                    lousrAcEkycTradingSegment.chkEquity.Checked = False
                End If
                If ldtakyc.Rows(0)("commodity_seg_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chkCommodity.Checked = True
                Else
                    lousrAcEkycTradingSegment.chkCommodity.Checked = False
                End If
                If ldtakyc.Rows(0)("currency_seg_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chkCurrency.Checked = True
                Else
                    lousrAcEkycTradingSegment.chkCurrency.Checked = False
                End If
                If ldtakyc.Rows(0)("futnoption_seg_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chkFutureoption.Checked = True
                Else
                    lousrAcEkycTradingSegment.chkFutureoption.Checked = False
                End If
                If ldtakyc.Rows(0)("mutual_fund_seg_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chkMutualFund.Checked = True
                Else
                    lousrAcEkycTradingSegment.chkMutualFund.Checked = False
                End If
                If ldtakyc.Rows(0)("icci_seg_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chkICCI.Checked = True
                Else
                    lousrAcEkycTradingSegment.chkICCI.Checked = False
                End If
                If ldtakyc.Rows(0)("nsccl_sec_flag").ToString.Trim = "Y" Then
                    lousrAcEkycTradingSegment.chknsccl.Checked = True
                Else
                    lousrAcEkycTradingSegment.chknsccl.Checked = False
                End If
                ' IntroducerCode and BrokerageCode are assigned untrimmed, while the DP and POA
                ' values are trimmed. The OpenanewDP and SelectDP values set here are read back on
                ' the next test.
                lousrAcEkycTradingSegment.leIntroducercode.EditValue = ldtakyc.Rows(0)("IntroducerCode").ToString()
                lousrAcEkycTradingSegment.leExistingDp.EditValue = ldtakyc.Rows(0)("ExistingDp").ToString.Trim
                lousrAcEkycTradingSegment.leOpenNewDp.EditValue = ldtakyc.Rows(0)("OpenanewDP").ToString.Trim
                lousrAcEkycTradingSegment.leSelectDp.EditValue = ldtakyc.Rows(0)("SelectDP").ToString.Trim
                lousrAcEkycTradingSegment.lePoaFlag.EditValue = ldtakyc.Rows(0)("NsdlPoa").ToString.Trim
                lousrAcEkycTradingSegment.leBrokerageCode.EditValue = ldtakyc.Rows(0)("BrokerageCode").ToString()

                ' EditValue is an Object, so this comparison is made at run time and, under Option
                ' Compare Text, ignores case. And evaluates both sides. For example, OpenanewDP
                ' "y" and SelectDP "c " become "y" and "c" after the trims above, and the group is
                ' shown. The group is only ever made visible here, never hidden, so with other
                ' values it keeps whatever visibility it had.
                If lousrAcEkycTradingSegment.leOpenNewDp.EditValue = "Y" And lousrAcEkycTradingSegment.leSelectDp.EditValue = "C" Then
                    lousrAcEkycTradingSegment.LayoutControlGroup2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                End If
            End If

            ' Only esigndoc from row 0 is used. With no status rows the box keeps its previous
            ' text, and that text still drives the e-sign check at the end.
            If ldtstatus.Rows.Count > 0 Then 'status true
                ctxtEsignstatus.Text = ldtstatus.Rows(0)("esigndoc").ToString()
            End If


            ' The DDP grid lists every returned row, made non-editable, while the lookups below
            ' take their values from row 0 only.
            If ldtddp.Rows.Count > 0 Then 'ddp detail
                lousrAcEkycTradingSegment.grcondp.DataSource = ldtddp
                lousrAcEkycTradingSegment.grvwdpdetails.OptionsBehavior.Editable = False

                ' Each DDP lookup value is trimmed before assignment, so padded codes reach the
                ' lookup without their padding.
                lousrAcEkycTradingSegment.leddpi.EditValue = ldtddp.Rows(0)("ddpi_id").ToString.Trim
                lousrAcEkycTradingSegment.lecredits.EditValue = ldtddp.Rows(0)("uccstat").ToString.Trim
                lousrAcEkycTradingSegment.lepledge.EditValue = ldtddp.Rows(0)("pledge").ToString.Trim
                lousrAcEkycTradingSegment.leAcStmt.EditValue = ldtddp.Rows(0)("acstatement").ToString.Trim
                lousrAcEkycTradingSegment.leEmailidRTA.EditValue = ldtddp.Rows(0)("emailidinrta").ToString.Trim
                lousrAcEkycTradingSegment.leAnnualReport.EditValue = ldtddp.Rows(0)("annualreport").ToString.Trim
                lousrAcEkycTradingSegment.leElectronicTran.EditValue = ldtddp.Rows(0)("electronictran").ToString.Trim
                lousrAcEkycTradingSegment.leautocredit.EditValue = ldtddp.Rows(0)("depositury_credits").ToString.Trim
                lousrAcEkycTradingSegment.leECS.EditValue = ldtddp.Rows(0)("mandate_form").ToString.Trim
                lousrAcEkycTradingSegment.ledis.EditValue = ldtddp.Rows(0)("disabilityDDP").ToString.Trim

            End If

            'guardianship tab
            If ldtnominee.Rows.Count > 0 Then
                ' Guardianbind, Guardianbind2ND and Guardianbind3rd are set to True only when
                ' their nominee table has a row. Nothing here sets them back to False, so once
                ' True they stay True across later fills of this form.
                Guardianbind = True
                ' The nominee fields come first, then the guardian (NmGur) fields, all read from
                ' the same single row of ldtnominee.
                lousrAcEkycNomGuardian.ctxtNomFname.Text = ldtnominee.Rows(0)("nom_fname").ToString()
                lousrAcEkycNomGuardian.ctxtNomMname.Text = ldtnominee.Rows(0)("NOM_MNAME").ToString()
                lousrAcEkycNomGuardian.ctxtNomLname.Text = ldtnominee.Rows(0)("NOM_LNAME").ToString()
                lousrAcEkycNomGuardian.ctxtNomAdd1.Text = ldtnominee.Rows(0)("NOM_ADD1").ToString()
                lousrAcEkycNomGuardian.ctxtNomAdd2.Text = ldtnominee.Rows(0)("NOM_ADD2").ToString()
                lousrAcEkycNomGuardian.ctxtNomAdd3.Text = ldtnominee.Rows(0)("NOM_ADD3").ToString()
                lousrAcEkycNomGuardian.ctxtNomCity.Text = ldtnominee.Rows(0)("NOM_CITY").ToString()
                lousrAcEkycNomGuardian.ctxtNomPin.Text = ldtnominee.Rows(0)("PIN_CODE").ToString()
                lousrAcEkycNomGuardian.ctxtNomState.Text = ldtnominee.Rows(0)("STATENM").ToString()
                ' The country goes into a lookup by its name column, while the state is plain text
                ' from STATENM.
                lousrAcEkycNomGuardian.leNomCountry.EditValue = ldtnominee.Rows(0)("NATIONNAME").ToString()
                lousrAcEkycNomGuardian.ctxtNomPhone.Text = ldtnominee.Rows(0)("PHONE_NO_NOM").ToString()
                lousrAcEkycNomGuardian.ctxtNomPan.Text = ldtnominee.Rows(0)("NOM_PAN").ToString()
                lousrAcEkycNomGuardian.ctxtNomEmail.Text = ldtnominee.Rows(0)("NOM_EMAIL").ToString()
                lousrAcEkycNomGuardian.ctxtNomUid.Text = ldtnominee.Rows(0)("NOM_UID").ToString()
                lousrAcEkycNomGuardian.ctxtNomPerOfShares.Text = ldtnominee.Rows(0)("NOM_PER_OF_SHARES").ToString()
                lousrAcEkycNomGuardian.leNomRelationship.EditValue = ldtnominee.Rows(0)("NRIC_RELN").ToString()

                lousrAcEkycNomGuardian.leNomRsidualFlag.EditValue = ldtnominee.Rows(0)("RESIDUAL_NOM_FLG").ToString()
                ' The nominee date of birth and setup date are assigned as Text with no blank
                ' check. A DBNull arrives as empty text, and any other value reaches the editor as
                ' its raw string.
                lousrAcEkycNomGuardian.ddpNomDob.Text = ldtnominee.Rows(0)("NOM_DOB").ToString()
                lousrAcEkycNomGuardian.ddpNomSetupdate.Text = ldtnominee.Rows(0)("ERXDATE").ToString() ''clientsetupdate

                lousrAcEkycNomGuardian.ctxtNmGurFname.Text = ldtnominee.Rows(0)("nmgur_fname").ToString
                lousrAcEkycNomGuardian.ctxtNmGurMname.Text = ldtnominee.Rows(0)("NMGUR_MNAME").ToString
                lousrAcEkycNomGuardian.ctxtNmGurLname.Text = ldtnominee.Rows(0)("NMGUR_LNAME").ToString
                lousrAcEkycNomGuardian.ctxtNmGurAdd1.Text = ldtnominee.Rows(0)("NMGUR_ADD1").ToString
                lousrAcEkycNomGuardian.ctxtNmGurAdd2.Text = ldtnominee.Rows(0)("NMGUR_ADD2").ToString
                lousrAcEkycNomGuardian.ctxtNmGurAdd3.Text = ldtnominee.Rows(0)("nmgur_add3").ToString
                lousrAcEkycNomGuardian.ctxtNmGurCity.Text = ldtnominee.Rows(0)("nmgur_city").ToString
                lousrAcEkycNomGuardian.ctxtNmGurPin.Text = ldtnominee.Rows(0)("nmgur_pin_code").ToString
                lousrAcEkycNomGuardian.ctxtNmGurState.Text = ldtnominee.Rows(0)("state_nm").ToString
                lousrAcEkycNomGuardian.leNmGurCountry.EditValue = ldtnominee.Rows(0)("nation_name").ToString
                lousrAcEkycNomGuardian.ctxtNmGurPhone.Text = ldtnominee.Rows(0)("PHONE_NO_NMGUR").ToString
                lousrAcEkycNomGuardian.ctxtNmGurPan.Text = ldtnominee.Rows(0)("nmgur_pan").ToString
                lousrAcEkycNomGuardian.ctxtNmGurEmail.Text = ldtnominee.Rows(0)("NMGUR_EMAIL").ToString
                lousrAcEkycNomGuardian.ctxtNmGurUid.Text = ldtnominee.Rows(0)("nmgur_uid").ToString
                lousrAcEkycNomGuardian.ctxtNmGurPerOfShares.Text = ldtnominee.Rows(0)("NMGUR_PER_OF_SHARES").ToString
                lousrAcEkycNomGuardian.leNmGurRelationship.EditValue = ldtnominee.Rows(0)("NMGUR_RELN").ToString
                lousrAcEkycNomGuardian.leNmGurResidualFlag.EditValue = ldtnominee.Rows(0)("nmgur_resi_flg").ToString
                ' Only the first nominee block sets the proof-ID lookup and its description, and
                ' it ticks chknomineeobtain after all its fields are filled.
                lousrAcEkycNomGuardian.leNomProofID.EditValue = ldtnominee.Rows(0)("NOmIDProofOption").ToString  'factor id
                lousrAcEkycNomGuardian.ctxtproofiddesc.Text = ldtnominee.Rows(0)("NomNoIDProofOption").ToString 'factor
                lousrAcEkycNomGuardian.chknomineeobtain.CheckState = CheckState.Checked
            End If
            '2nd nominee
            If ldtnominee2.Rows.Count > 0 Then
                ' Mirrors the first nominee block against lousrAcEkycNomGuardian2nd and
                ' ldtnominee2. It ticks chknomineeobtain before filling the fields and sets no
                ' proof-ID fields.
                Guardianbind2ND = True
                lousrAcEkycNomGuardian2nd.chknomineeobtain.CheckState = CheckState.Checked
                lousrAcEkycNomGuardian2nd.ctxtNomFname.Text = ldtnominee2.Rows(0)("nom_fname").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomMname.Text = ldtnominee2.Rows(0)("NOM_MNAME").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomLname.Text = ldtnominee2.Rows(0)("NOM_LNAME").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomAdd1.Text = ldtnominee2.Rows(0)("NOM_ADD1").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomAdd2.Text = ldtnominee2.Rows(0)("NOM_ADD2").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomAdd3.Text = ldtnominee2.Rows(0)("NOM_ADD3").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomCity.Text = ldtnominee2.Rows(0)("NOM_CITY").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomPin.Text = ldtnominee2.Rows(0)("PIN_CODE").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomState.Text = ldtnominee2.Rows(0)("STATENM").ToString()
                lousrAcEkycNomGuardian2nd.leNomCountry.EditValue = ldtnominee2.Rows(0)("NATIONNAME").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomPhone.Text = ldtnominee2.Rows(0)("PHONE_NO_NOM").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomPan.Text = ldtnominee2.Rows(0)("NOM_PAN").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomEmail.Text = ldtnominee2.Rows(0)("NOM_EMAIL").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomUid.Text = ldtnominee2.Rows(0)("NOM_UID").ToString()
                lousrAcEkycNomGuardian2nd.ctxtNomPerOfShares.Text = ldtnominee2.Rows(0)("NOM_PER_OF_SHARES").ToString()
                lousrAcEkycNomGuardian2nd.leNomRelationship.EditValue = ldtnominee2.Rows(0)("NRIC_RELN").ToString()

                lousrAcEkycNomGuardian2nd.leNomRsidualFlag.EditValue = ldtnominee2.Rows(0)("RESIDUAL_NOM_FLG").ToString()
                lousrAcEkycNomGuardian2nd.ddpNomDob.Text = ldtnominee2.Rows(0)("NOM_DOB").ToString()
                lousrAcEkycNomGuardian2nd.ddpNomSetupdate.Text = ldtnominee2.Rows(0)("ERXDATE").ToString() ''clientsetupdate

                lousrAcEkycNomGuardian2nd.ctxtNmGurFname.Text = ldtnominee2.Rows(0)("nmgur_fname").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurMname.Text = ldtnominee2.Rows(0)("NMGUR_MNAME").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurLname.Text = ldtnominee2.Rows(0)("NMGUR_LNAME").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurAdd1.Text = ldtnominee2.Rows(0)("NMGUR_ADD1").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurAdd2.Text = ldtnominee2.Rows(0)("NMGUR_ADD2").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurAdd3.Text = ldtnominee2.Rows(0)("nmgur_add3").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurCity.Text = ldtnominee2.Rows(0)("nmgur_city").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurPin.Text = ldtnominee2.Rows(0)("nmgur_pin_code").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurState.Text = ldtnominee2.Rows(0)("state_nm").ToString
                lousrAcEkycNomGuardian2nd.leNmGurCountry.EditValue = ldtnominee2.Rows(0)("nation_name").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurPhone.Text = ldtnominee2.Rows(0)("PHONE_NO_NMGUR").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurPan.Text = ldtnominee2.Rows(0)("nmgur_pan").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurEmail.Text = ldtnominee2.Rows(0)("NMGUR_EMAIL").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurUid.Text = ldtnominee2.Rows(0)("nmgur_uid").ToString
                lousrAcEkycNomGuardian2nd.ctxtNmGurPerOfShares.Text = ldtnominee2.Rows(0)("NMGUR_PER_OF_SHARES").ToString
                lousrAcEkycNomGuardian2nd.leNmGurRelationship.EditValue = ldtnominee2.Rows(0)("NMGUR_RELN").ToString
                lousrAcEkycNomGuardian2nd.leNmGurResidualFlag.EditValue = ldtnominee2.Rows(0)("nmgur_resi_flg").ToString
            End If

            '3rd nominee
            If ldtnominee3.Rows.Count > 0 Then
                ' The same block again for lousrAcEkycNomGuardian3rd, fed from ldtnominee3, with
                ' the tick first and no proof-ID fields.
                Guardianbind3rd = True
                lousrAcEkycNomGuardian3rd.chknomineeobtain.CheckState = CheckState.Checked
                lousrAcEkycNomGuardian3rd.ctxtNomFname.Text = ldtnominee3.Rows(0)("nom_fname").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomMname.Text = ldtnominee3.Rows(0)("NOM_MNAME").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomLname.Text = ldtnominee3.Rows(0)("NOM_LNAME").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomAdd1.Text = ldtnominee3.Rows(0)("NOM_ADD1").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomAdd2.Text = ldtnominee3.Rows(0)("NOM_ADD2").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomAdd3.Text = ldtnominee3.Rows(0)("NOM_ADD3").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomCity.Text = ldtnominee3.Rows(0)("NOM_CITY").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomPin.Text = ldtnominee3.Rows(0)("PIN_CODE").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomState.Text = ldtnominee3.Rows(0)("STATENM").ToString()
                lousrAcEkycNomGuardian3rd.leNomCountry.EditValue = ldtnominee3.Rows(0)("NATIONNAME").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomPhone.Text = ldtnominee3.Rows(0)("PHONE_NO_NOM").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomPan.Text = ldtnominee3.Rows(0)("NOM_PAN").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomEmail.Text = ldtnominee3.Rows(0)("NOM_EMAIL").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomUid.Text = ldtnominee3.Rows(0)("NOM_UID").ToString()
                lousrAcEkycNomGuardian3rd.ctxtNomPerOfShares.Text = ldtnominee3.Rows(0)("NOM_PER_OF_SHARES").ToString()
                lousrAcEkycNomGuardian3rd.leNomRelationship.EditValue = ldtnominee3.Rows(0)("NRIC_RELN").ToString()

                lousrAcEkycNomGuardian3rd.leNomRsidualFlag.EditValue = ldtnominee3.Rows(0)("RESIDUAL_NOM_FLG").ToString()
                lousrAcEkycNomGuardian3rd.ddpNomDob.Text = ldtnominee3.Rows(0)("NOM_DOB").ToString()
                lousrAcEkycNomGuardian3rd.ddpNomSetupdate.Text = ldtnominee3.Rows(0)("ERXDATE").ToString() ''clientsetupdate

                lousrAcEkycNomGuardian3rd.ctxtNmGurFname.Text = ldtnominee3.Rows(0)("nmgur_fname").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurMname.Text = ldtnominee3.Rows(0)("NMGUR_MNAME").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurLname.Text = ldtnominee3.Rows(0)("NMGUR_LNAME").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurAdd1.Text = ldtnominee3.Rows(0)("NMGUR_ADD1").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurAdd2.Text = ldtnominee3.Rows(0)("NMGUR_ADD2").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurAdd3.Text = ldtnominee3.Rows(0)("nmgur_add3").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurCity.Text = ldtnominee3.Rows(0)("nmgur_city").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurPin.Text = ldtnominee3.Rows(0)("nmgur_pin_code").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurState.Text = ldtnominee3.Rows(0)("state_nm").ToString
                lousrAcEkycNomGuardian3rd.leNmGurCountry.EditValue = ldtnominee3.Rows(0)("nation_name").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurPhone.Text = ldtnominee3.Rows(0)("PHONE_NO_NMGUR").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurPan.Text = ldtnominee3.Rows(0)("nmgur_pan").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurEmail.Text = ldtnominee3.Rows(0)("NMGUR_EMAIL").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurUid.Text = ldtnominee3.Rows(0)("nmgur_uid").ToString
                lousrAcEkycNomGuardian3rd.ctxtNmGurPerOfShares.Text = ldtnominee3.Rows(0)("NMGUR_PER_OF_SHARES").ToString
                lousrAcEkycNomGuardian3rd.leNmGurRelationship.EditValue = ldtnominee3.Rows(0)("NMGUR_RELN").ToString
                lousrAcEkycNomGuardian3rd.leNmGurResidualFlag.EditValue = ldtnominee3.Rows(0)("nmgur_resi_flg").ToString
            End If
            ' Scans every rejection row and matches each trimmed ddp_tab_name without regard to
            ' case. "ekyc" ticks the basic-detail box, "profile" the profile box, "bank_income"
            ' the box on lousrAcEkycOthers, and "trading" the trading box. Other names are
            ' ignored, repeats are harmless, and boxes are only ticked here, never cleared. For
            ' example, rows "Profile" and "trading " tick the profile and trading boxes.
            If lorejectiondetail.Rows.Count > 0 Then 'metyarray chk
                For k = 0 To lorejectiondetail.Rows.Count - 1
                    'rejected   one detail
                    If lorejectiondetail.Rows(k)("ddp_tab_name").ToString.Trim = "ekyc" Then
                        lousrAcEkyckYCcheck.chkRejectKyc.Checked = True
                    End If
                    If lorejectiondetail.Rows(k)("ddp_tab_name").ToString.Trim = "profile" Then
                        lousrAcEkycProfile.chkRejectprofile.Checked = True
                    End If
                    If lorejectiondetail.Rows(k)("ddp_tab_name").ToString.Trim = "bank_income" Then
                        lousrAcEkycOthers.chkRejectBankinome.Checked = True
                    End If
                    If lorejectiondetail.Rows(k)("ddp_tab_name").ToString.Trim = "trading" Then
                        lousrAcEkycTradingSegment.chkRejectTrading.Checked = True
                    End If
                Next
            End If
            '---------- for e sign process
            If ctxtEsignstatus.Text.Trim <> "" Then
                ' Only the trimmed text WAITING TO SIGN, in any case, enables approval and
                ' disables e-sign. Any other status, blank or not, leaves both buttons in whatever
                ' state they already had.
                If ctxtEsignstatus.Text.Trim.ToUpper = "WAITING TO SIGN" Then
                    CmdApprove.Enabled = True
                    cmdEsign.Enabled = False
                End If
            End If
            '------------

        Catch ex As Exception
            ' Receives the exception together with this form. No statement after the failing one
            ' runs, so the remaining sections, including the button logic above, are skipped.
            HandleError(ex, Me)
        End Try
    End Sub


End Class
