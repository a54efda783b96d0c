' Loads the saved KYC registration details of up to three account holders into the KRA and
' general-info user controls of the holder-move form, then loads their directors and, for two
' account types, the joint firm name. ShowKRADetails reads ld_LdKycDetails three times, once per
' holder, with the same key on all three holder key columns, and picks each column list by
' mbmodifyrecord. Every query passes through the same step: for a MAIN database it appends a
' random suffix, logs the text and encrypts it, and then clsDBAccess.GetFromTable runs it on the
' shared connection and transaction. The holder results land in the shared field rsMaxKrano, which
' each read overwrites, and only row 0 of each is used. funSqlText doubles quotes in the key and
' funSecureRnd produces the suffix number. Option Compare Text makes every = string test below
' case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the form in a fixed order: first-holder KYC with a setkradetails fallback, second
    ''' holder, third holder, then ChangeModificationStatus and the tab switch, then the director
    ''' grid, then the firm name. The holder block and the director block sit in separate Try
    ''' blocks. A failure in the holder block logs and returns, so directors and firm name are not
    ''' loaded. A director failure is logged and the firm lookup still runs. Controls filled before
    ''' an exception keep their new values.
    ''' </summary>
    Public Sub ShowKRADetails()

        Dim lnindFslno As Integer = 0
        ' Reused for every query in this method; each build block first resets it to an empty
        ' string, so no text from an earlier query carries into the next one.
        Dim lsGetSql As String = ""
        ' Stays an empty string throughout and is passed unchanged as an argument to every
        ' GetFromTable call below.
        Dim lsapptype As String = ""
        Try
            ' New-record and modify mode read the same table with the same key filter. They differ
            ' only in the order and set of selected columns. The fill code below looks columns up
            ' by name, so column order does not matter, but every name read below must appear in
            ' both lists.
            If mbmodifyrecord = False Then
                lsGetSql = ""
                ' The SELECT is built fragment by fragment with vbCrLf after each piece. The
                ' leading space or comma on each next fragment keeps column names from running
                ' together. For example, "...fhkraregno" & vbCrLf & "  ,fhkraoccupationother"
                ' joins into two separate columns.
                lsGetSql = lsGetSql & " select fhkraentity ,fhkraadharno ,fhkranetworth,fhkraposcode,fhkracomstatuscommotherdet ,fhkraincorpootherinfo ,fhkraincorpoplace ,fhkraregno " & vbCrLf
                lsGetSql = lsGetSql & "  ,fhkraoccupationother ,fhkraipvpersonname ,fhkraipvdesignation ,fhkraipvorgname ,fhkracorrstateother ,fhkrapfrstateother ,fhkraannualincome,fhkracompanystatus ,fhkracorraddresscountry,fhkracorraddressproof,fhkracorrrefid,fhkraothernationality,fhkracorraddstate,fhkraipvflag,fhkradocsubmproof,fhkraMaritalstatus" & vbCrLf
                lsGetSql = lsGetSql & "   ,fhkranationality,fhkraoccupation,fhkrapancategory,fhkrapanid,fhkraPFRAddproof,fhkraPFRrefid,fhkrapfrcountry,fhkrapfrstate,fhkrapoliticalconn,fhkraresproof,fhkraresstatus,fhkrapancopyattached,fhkrapanexempted,fhkraapplno,fhkraappldt,fhkraipvdate,fhkracommencementdate,fhkranetworthdt,fhkracorrproofdt,fhkrapfrproofdt,kraAcHolderTypeFlag,AcHolderType,AcTypeCentralKyc,fatherSpouseFlag,fatherSpousePrefix,regOfIncorpCntry,cntryOfRes,identificationType,taxIdNumber,TINIssuingCountry,fhkrapermanentaddresstype,corraddresstype,riskCategory,ipvinitbranch,ipvinitempcode,kycDeclarationDate,kycDeclarationPlace,fhkckycidnumber,fhkckycidproof,fhkraeduchold,fhkracust,fhkrason,fhkragender,fhkraapptype,ldfhnaspanno,fhfnameaspan,fhmnameaspan,fhlnameaspan,fhkrarelid,fhkravid,fhkrastatus,fhkraupdatedate,fhkraupdatetype,fhkracustflag,fhkramodiflag" & vbCrLf
                lsGetSql = lsGetSql & "  ,thkraentity,thkraadharno,thkranetworth,thkraregno" & vbCrLf
                lsGetSql = lsGetSql & "  ,thkraoccupationother,thkraipvpersonname,thkraipvdesignation,thkraipvorgname ,thkracorrstateother,thkrapfrstateother,thkraannualincome" & vbCrLf
                lsGetSql = lsGetSql & "  ,thkracorrcountry,thkracorraddproof,thkracorrrefid,thkraothernationality" & vbCrLf
                lsGetSql = lsGetSql & " ,thkracorrstate" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraipvflag,thdocsubproof,thmaritalstatus,thnationality" & vbCrLf
                lsGetSql = lsGetSql & " ,thoccupation,thpanexmpcatg,thpanid,thpfraddproof" & vbCrLf
                lsGetSql = lsGetSql & " ,thpfrrefid,thpfrcountry,thpfrstate" & vbCrLf
                lsGetSql = lsGetSql & " ,thpoliticalconn,thkraresproof,thkraresstatus,thpancopyattached" & vbCrLf
                lsGetSql = lsGetSql & " ,thpanexempted,thgender,thkraipvdt,thkranetworthdt,thkracorraddproofdt,thpfraddproofdt,kra2AcHolderTypeFlag, sh_AcHolderType, sh_AcTypeCentralKyc, sh_fatherSpouseFlag, sh_fatherSpousePrefix, sh_regOfIncorpCntry, sh_cntryOfRes, sh_identificationType, sh_taxIdNumber, sh_TINIssuingCountry, sh_fhkrapermanentaddresstype, sh_corraddresstype, sh_riskCategory, sh_ipvinitbranch, sh_ipvinitempcode, sh_kycDeclarationDate, sh_kycDeclarationPlace, shgenmothername, SHckycidnumber, shckycidproof,shEID, ldfhnameaspanno,  shfnameaspan , shmnameaspan, shlnameaspan,shrelid, shvid, shkrastatus, shkraupdatedate, shkraupdatetype, shcustflag, shmodiflag" & vbCrLf
                lsGetSql = lsGetSql & "  ,THIncomedate,fhfatname" & vbCrLf
                lsGetSql = lsGetSql & " from ld_LdKycDetails" & vbCrLf
                ' All three holder key columns must equal ccomclno, so a row is returned only when
                ' fhkrano, shkrano and thkrano all carry the same key. funSqlText doubles any
                ' quote, so a key such as AB'1 is sent as 'AB''1'.
                lsGetSql = lsGetSql & " where fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and shkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and thkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            Else
                lsGetSql = ""
                ' Modify-mode column list for the first holder. It ends with THIncomedate,
                ' fhkragender and fhfatname, which the fill code below reads by name.
                lsGetSql = lsGetSql & " select fhkraentity,fhkraadharno,fhkranetworth,fhkraposcode,fhkracomstatuscommotherdet,fhkraincorpootherinfo,fhkraincorpoplace" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkraregno,fhkraoccupationother,fhkraipvpersonname,fhkraipvdesignation,fhkraipvorgname" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkracorrstateother,fhkrapfrstateother,fhkraannualincome" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkracompanystatus,fhkracorraddresscountry" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkracorraddressproof,fhkracorrrefid,fhkraothernationality,fhkracorraddstate" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkraipvflag,fhkradocsubmproof,fhkraMaritalstatus,fhkranationality" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkraoccupation,fhkrapancategory,fhkrapanid,fhkraPFRAddproof" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkraPFRrefid,fhkrapfrcountry,fhkrapfrstate" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkrapoliticalconn,fhkraresproof,fhkraresstatus,fhkrapancopyattached,fhkrapanexempted" & vbCrLf
                lsGetSql = lsGetSql & " ,fhkraapplno,fhkraappldt,fhkraipvdate,fhkracommencementdate," & vbCrLf
                lsGetSql = lsGetSql & " fhkranetworthdt,fhkracorrproofdt,fhkrapfrproofdt,kraAcHolderTypeFlag,AcHolderType,AcTypeCentralKyc,fatherSpouseFlag,fatherSpousePrefix,regOfIncorpCntry,cntryOfRes,identificationType,taxIdNumber,TINIssuingCountry,fhkrapermanentaddresstype,corraddresstype," & vbCrLf
                lsGetSql = lsGetSql & " riskCategory,ipvinitbranch,ipvinitempcode,kycDeclarationDate,kycDeclarationPlace,fhkckycidnumber,fhkckycidproof,fhkraeduchold,fhkracust,fhkrason,fhkragender,fhkraapptype,ldfhnaspanno, fhfnameaspan , fhmnameaspan, fhlnameaspan, fhkrarelid, fhkravid, fhkrastatus, fhkraupdatedate, fhkraupdatetype, fhkracustflag, fhkramodiflag" & vbCrLf
                lsGetSql = lsGetSql & "  ,thkraentity,thkraadharno,thkranetworth" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraregno,thkraoccupationother,thkraipvpersonname,thkraipvdesignation,thkraipvorgname" & vbCrLf
                lsGetSql = lsGetSql & " ,thkracorrstateother,thkrapfrstateother,thkraannualincome" & vbCrLf
                lsGetSql = lsGetSql & " ,thkracorrcountry,thkracorraddproof,thkracorrrefid,thkraothernationality,thkracorrstate" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraipvflag,thdocsubproof,thmaritalstatus,thnationality" & vbCrLf
                lsGetSql = lsGetSql & " ,thoccupation,thpanexmpcatg,thpanid,thpfraddproof" & vbCrLf
                lsGetSql = lsGetSql & " ,thpfrrefid,thpfrcountry,thpfrstate" & vbCrLf
                lsGetSql = lsGetSql & " ,thpoliticalconn,thkraresproof,thkraresstatus,thpancopyattached,thpanexempted" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraipvdate,thkranetworthdt,thkracorraddproofdt,thpfraddproofdt,kra2AcHolderTypeFlag,sh_AcHolderType, sh_AcTypeCentralKyc, sh_fatherSpouseFlag, sh_fatherSpousePrefix, sh_regOfIncorpCntry, sh_cntryOfRes, sh_identificationType, sh_taxIdNumber, sh_TINIssuingCountry, sh_fhkrapermanentaddresstype, sh_corraddresstype, sh_riskCategory, sh_ipvinitbranch, sh_ipvinitempcode, sh_kycDeclarationDate, sh_kycDeclarationPlace, shgenmothername, SHckycidnumber, shckycidproof,shEID, ldfhnameaspanno, shfnameaspan , shmnameaspan, shlnameaspan,shrelid, shvid, shkrastatus, shkraupdatedate, shkraupdatetype, shcustflag, shmodiflag" & vbCrLf
                lsGetSql = lsGetSql & "  ,THIncomedate,fhkragender,fhfatname" & vbCrLf
                lsGetSql = lsGetSql & " from ld_LdKycDetails" & vbCrLf
                ' Same three-column key filter as the new-record branch, so both modes find the
                ' same row for a given ccomclno.
                lsGetSql = lsGetSql & " where fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and shkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and thkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            End If
            ' Under Option Compare Text, "main" or "Main" also takes this path. For a MAIN
            ' database, "#" and a fresh random number are appended, the plain text is logged at
            ' Debug level, the whole string is encrypted with EncryptSql and the encrypted form is
            ' logged. For any other gsdbtype, the plain SQL goes straight to GetFromTable.
            If gsdbtype = "MAIN" Then
                ' gsRandomNo is a shared field, not a local. Each query overwrites it, so after
                ' this method it holds the suffix of the last MAIN query built.
                gsRandomNo = CStr(funSecureRnd())
                lsGetSql = lsGetSql & "#" & gsRandomNo
                Logger.WriteLog(LogCategory.Debug, "Sql : " & lsGetSql)
                ' Encryption comes after the suffix is appended, so the "#number" tail travels
                ' inside the encrypted text. The second log line records the string actually
                ' handed to GetFromTable.
                lsGetSql = CommonCryptoEngine.EncryptSql(lsGetSql, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Sql : " & lsGetSql)
            End If
            ' Runs the query on clsModule.oConn inside clsModule.oTrans with the first entry of
            ' gaDBParams. The result replaces whatever table rsMaxKrano held before.
            rsMaxKrano = clsDBAccess.GetFromTable(lsGetSql, clsModule.oConn, clsModule.oTrans, clsModule.gaDBParams(0), lsapptype, gsdbtype)

            ' A Nothing result and a table with no rows both end in the setkradetails branches
            ' further down, unless gaClientInfo(16) is "90". When rows exist, only Rows(0) is
            ' read, so extra matching rows are ignored.
            If rsMaxKrano IsNot Nothing Then
                If rsMaxKrano.Rows.Count > 0 Then
                    ' Plain text boxes take the trimmed column value. A DBNull column becomes an
                    ' empty string, because DBNull.ToString returns "".
                    loUsrKRADetails.ctxtfhkraentity.Text = rsMaxKrano.Rows(0)("fhkraentity").ToString.Trim
                    ' The untransformed, trimmed number is kept in AccessibleDescription, while
                    ' the visible Text gets the output of funEncryptAlphaNumeric in "TextMaskBox"
                    ' mode. Both forms stay on the same control.
                    loUsrKRADetails.ctxtfhkraadharno.Properties.AccessibleDescription = rsMaxKrano.Rows(0)("fhkraadharno").ToString.Trim
                    loUsrKRADetails.ctxtfhkraadharno.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("fhkraadharno").ToString.Trim, "TextMaskBox")
                    loUsrKRADetails.ntxtfhkranetworth.Text = rsMaxKrano.Rows(0)("fhkranetworth").ToString.Trim
                    ' Only a database null falls back to gscommunitycode; a stored empty string
                    ' stays empty. IIf evaluates both branches, which causes no error here because
                    ' ToString on DBNull yields "".
                    loUsrKRADetails.ctxtfhkraposcode.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("fhkraposcode")), gscommunitycode, rsMaxKrano.Rows(0)("fhkraposcode").ToString.Trim)
                    loUsrKRADetails.ctxtfhkracomstatuscommotherdet.Text = rsMaxKrano.Rows(0)("fhkracomstatuscommotherdet").ToString.Trim
                    loUsrKRADetails.ctxtfhkraincorpootherinfo.Text = rsMaxKrano.Rows(0)("fhkraincorpootherinfo").ToString.Trim
                    loUsrKRADetails.ctxtfhkraincorpoplace.Text = rsMaxKrano.Rows(0)("fhkraincorpoplace").ToString.Trim
                    loUsrKRADetails.ctxtfhkraregno.Text = rsMaxKrano.Rows(0)("fhkraregno").ToString.Trim
                    loUsrKRADetails.ctxtfhkraoccupationother.Text = rsMaxKrano.Rows(0)("fhkraoccupationother").ToString.Trim
                    loUsrKRADetails.ctxtfhkraIPVPersonname.Text = rsMaxKrano.Rows(0)("fhkraipvpersonname").ToString.Trim
                    loUsrKRADetails.ctxtfhkraIPVDesignation.Text = rsMaxKrano.Rows(0)("fhkraipvdesignation").ToString.Trim
                    loUsrKRADetails.ctxtfhkraIPVOrgname.Text = rsMaxKrano.Rows(0)("fhkraipvorgname").ToString.Trim
                    loUsrKRADetails.ctxtfhkracorrstateother.Text = rsMaxKrano.Rows(0)("fhkracorrstateother").ToString.Trim
                    loUsrKRADetails.ctxtfhkrapfrstateother.Text = rsMaxKrano.Rows(0)("fhkrapfrstateother").ToString.Trim
                    ' Lookup controls get the stored code as EditValue and then the same trimmed
                    ' string as Text. The pair pattern repeats for every lookup below.
                    loUsrKRADetails.lefhkraAnnualIncome.EditValue = rsMaxKrano.Rows(0)("fhkraannualincome").ToString.Trim
                    loUsrKRADetails.lefhkraAnnualIncome.Text = rsMaxKrano.Rows(0)("fhkraannualincome").ToString.Trim
                    loUsrKRADetails.lefhkracompanystatus.EditValue = rsMaxKrano.Rows(0)("fhkracompanystatus").ToString.Trim
                    loUsrKRADetails.lefhkracompanystatus.Text = rsMaxKrano.Rows(0)("fhkracompanystatus").ToString.Trim
                    loUsrKRADetails.lefhkracorraddresscountry.EditValue = rsMaxKrano.Rows(0)("fhkracorraddresscountry").ToString.Trim
                    loUsrKRADetails.lefhkracorraddresscountry.Text = rsMaxKrano.Rows(0)("fhkracorraddresscountry").ToString.Trim
                    loUsrKRADetails.lefhkracorraddressproof.EditValue = rsMaxKrano.Rows(0)("fhkracorraddressproof").ToString.Trim
                    loUsrKRADetails.lefhkracorraddressproof.Text = rsMaxKrano.Rows(0)("fhkracorraddressproof").ToString.Trim
                    ' Checks the Text just assigned from fhkracorraddressproof; under Option
                    ' Compare Text, "adhar" matches too. With that proof code the reference id is
                    ' passed through funEncryptAlphaNumeric in "TextMask" mode. Any other code
                    ' shows the stored id as is.
                    If loUsrKRADetails.lefhkracorraddressproof.Text.Trim = "ADHAR" Then
                        loUsrKRADetails.ctxtfhkracorrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("fhkracorrrefid").ToString.Trim, "TextMask")
                    Else
                        loUsrKRADetails.ctxtfhkracorrrefid.Text = rsMaxKrano.Rows(0)("fhkracorrrefid").ToString.Trim
                    End If
                    ' Only EditValue is set for this lookup; its Text is not assigned here.
                    loUsrKRADetails.lefhkraothernationality.EditValue = rsMaxKrano.Rows(0)("fhkraothernationality").ToString.Trim
                    ' ToString.Trim = "" covers both a null and a blank stored state. The fallback
                    ' has three cases. If the general-info correspondence state reads "99", the
                    ' KRA state becomes "ZZ". Otherwise, for a non-institution client, setkrastate
                    ' is called with "38848". An institution client whose general state is not
                    ' "99" keeps whatever the control already held.
                    If rsMaxKrano.Rows(0)("fhkracorraddstate").ToString.Trim = "" Then
                        If loUsrGenInfo.leGencorrestate.Text.Trim = "99" Then
                            loUsrKRADetails.lefhkracorraddressstate.EditValue = "ZZ"
                            loUsrKRADetails.lefhkracorraddressstate.Text = "ZZ"
                        ElseIf Not loUsrGenInfo.chkInstitutionClient.Checked Then
                            Call setkrastate("38848")
                        End If
                    Else
                        ' A stored state is copied as both value and display text, and none of the
                        ' fallbacks above apply.
                        loUsrKRADetails.lefhkracorraddressstate.EditValue = rsMaxKrano.Rows(0)("fhkracorraddstate").ToString.Trim
                        loUsrKRADetails.lefhkracorraddressstate.Text = rsMaxKrano.Rows(0)("fhkracorraddstate").ToString.Trim
                    End If
                    loUsrKRADetails.lefhkraipvflag.EditValue = rsMaxKrano.Rows(0)("fhkraipvflag").ToString.Trim
                    loUsrKRADetails.lefhkraipvflag.Text = rsMaxKrano.Rows(0)("fhkraipvflag").ToString.Trim

                    loUsrKRADetails.lefhkradocsubmproof.EditValue = rsMaxKrano.Rows(0)("fhkradocsubmproof").ToString.Trim
                    loUsrKRADetails.lefhkradocsubmproof.Text = rsMaxKrano.Rows(0)("fhkradocsubmproof").ToString.Trim
                    loUsrKRADetails.lefhkraMaritalstatus.EditValue = rsMaxKrano.Rows(0)("fhkraMaritalstatus").ToString.Trim
                    loUsrKRADetails.lefhkraMaritalstatus.Text = rsMaxKrano.Rows(0)("fhkraMaritalstatus").ToString.Trim
                    ' A permanent country of "INDIA" in any letter case, for a non-institution
                    ' client, forces nationality to IN/INDIA whatever the row stores. For example,
                    ' a stored "US" with permanent country "India" still shows INDIA. Institution
                    ' clients and other countries show the stored value. And evaluates both sides;
                    ' neither side has side effects.
                    If loUsrGenInfo.ctxtGenpermcountry.Text.Trim.ToUpper = "INDIA" And Not loUsrGenInfo.chkInstitutionClient.Checked Then
                        loUsrKRADetails.lefhkranationality.EditValue = "IN"
                        loUsrKRADetails.lefhkranationality.Text = "INDIA"
                    Else
                        loUsrKRADetails.lefhkranationality.EditValue = rsMaxKrano.Rows(0)("fhkranationality").ToString.Trim
                        loUsrKRADetails.lefhkranationality.Text = rsMaxKrano.Rows(0)("fhkranationality").ToString.Trim
                    End If
                    loUsrKRADetails.lefhkraoccupation.EditValue = rsMaxKrano.Rows(0)("fhkraoccupation").ToString.Trim
                    loUsrKRADetails.lefhkraoccupation.Text = rsMaxKrano.Rows(0)("fhkraoccupation").ToString.Trim
                    loUsrKRADetails.lefhkrapancategory.EditValue = rsMaxKrano.Rows(0)("fhkrapancategory").ToString.Trim
                    loUsrKRADetails.lefhkrapancategory.Text = rsMaxKrano.Rows(0)("fhkrapancategory").ToString.Trim
                    loUsrKRADetails.lefhkrapanID.EditValue = rsMaxKrano.Rows(0)("fhkrapanid").ToString.Trim
                    loUsrKRADetails.lefhkrapanID.Text = rsMaxKrano.Rows(0)("fhkrapanid").ToString.Trim
                    loUsrKRADetails.lefhkraPFRAddproof.EditValue = rsMaxKrano.Rows(0)("fhkraPFRAddproof").ToString.Trim
                    loUsrKRADetails.lefhkraPFRAddproof.Text = rsMaxKrano.Rows(0)("fhkraPFRAddproof").ToString.Trim
                    ' Same proof-code rule as the correspondence reference id. For "ADHAR" the PFR
                    ' reference id goes through funEncryptAlphaNumeric in "TextMask" mode,
                    ' otherwise the raw id is shown.
                    If loUsrKRADetails.lefhkraPFRAddproof.Text.Trim = "ADHAR" Then
                        loUsrKRADetails.ctxtfhkraPFRrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("fhkraPFRrefid").ToString.Trim, "TextMask")
                    Else
                        loUsrKRADetails.ctxtfhkraPFRrefid.Text = rsMaxKrano.Rows(0)("fhkraPFRrefid").ToString.Trim
                    End If
                    loUsrKRADetails.lefhkrapfrcountry.EditValue = rsMaxKrano.Rows(0)("fhkrapfrcountry").ToString.Trim
                    loUsrKRADetails.lefhkrapfrcountry.Text = rsMaxKrano.Rows(0)("fhkrapfrcountry").ToString.Trim
                    ' A blank or null PFR state calls setkrastate with "38841" for non-institution
                    ' clients. Institution clients keep the current control value. There is no
                    ' "99" to "ZZ" rule here, unlike the correspondence state.
                    If rsMaxKrano.Rows(0)("fhkrapfrstate").ToString.Trim = "" Then
                        If Not loUsrGenInfo.chkInstitutionClient.Checked Then
                            Call setkrastate("38841")
                        End If
                    Else
                        loUsrKRADetails.lefhkrapfrstate.EditValue = rsMaxKrano.Rows(0)("fhkrapfrstate").ToString.Trim
                        loUsrKRADetails.lefhkrapfrstate.Text = rsMaxKrano.Rows(0)("fhkrapfrstate").ToString.Trim
                    End If

                    loUsrKRADetails.lefhkrapoliticalconn.EditValue = rsMaxKrano.Rows(0)("fhkrapoliticalconn").ToString.Trim
                    loUsrKRADetails.lefhkrapoliticalconn.Text = rsMaxKrano.Rows(0)("fhkrapoliticalconn").ToString.Trim
                    loUsrKRADetails.lefhkraresproof.EditValue = rsMaxKrano.Rows(0)("fhkraresproof").ToString.Trim
                    loUsrKRADetails.lefhkraresproof.Text = rsMaxKrano.Rows(0)("fhkraresproof").ToString.Trim
                    loUsrKRADetails.lefhkraresstatus.EditValue = rsMaxKrano.Rows(0)("fhkraresstatus").ToString.Trim
                    loUsrKRADetails.lefhkraresstatus.Text = rsMaxKrano.Rows(0)("fhkraresstatus").ToString.Trim
                    loUsrKRADetails.lefhkrapancopyattached.EditValue = rsMaxKrano.Rows(0)("fhkrapancopyattached").ToString.Trim
                    loUsrKRADetails.lefhkrapancopyattached.Text = rsMaxKrano.Rows(0)("fhkrapancopyattached").ToString.Trim
                    loUsrKRADetails.lefhkrapanexempted.EditValue = rsMaxKrano.Rows(0)("fhkrapanexempted").ToString.Trim
                    loUsrKRADetails.lefhkrapanexempted.Text = rsMaxKrano.Rows(0)("fhkrapanexempted").ToString.Trim

                    ' GetDBValue(Of String) reads fhfatname and CStr converts the result for the
                    ' first-holder place-of-birth box.
                    loUsrKRADetails.ctxtkra1PlaceofBirth.Text = CStr(GetDBValue(Of String)(rsMaxKrano.Rows(0)("fhfatname")))

                    ' When KradetdiffBoid is set, the application number comes from FhkraapplnoNew
                    ' and both application and IPV dates are set to today. Format turns today into
                    ' a string in gsformatdate, and the assignment converts it back to a date.
                    ' Otherwise the stored number and dates are used.
                    If KradetdiffBoid Then
                        loUsrKRADetails.ctxtfhkraapplno.Text = FhkraapplnoNew
                        loUsrKRADetails.ddpfhkraappldt.DateTime = Format(Today, gsformatdate)
                        loUsrKRADetails.ddpfhkraipvdate.DateTime = Format(Today, gsformatdate)
                    Else
                        loUsrKRADetails.ctxtfhkraapplno.Text = rsMaxKrano.Rows(0)("fhkraapplno").ToString.Trim
                        ' A null application date blanks the editor text. A non-null value is
                        ' assigned to DateTime straight from the row's Object value, which relies
                        ' on implicit conversion.
                        If IsDBNull(rsMaxKrano.Rows(0)("fhkraappldt")) Then
                            loUsrKRADetails.ddpfhkraappldt.Text = ""
                        Else
                            loUsrKRADetails.ddpfhkraappldt.DateTime = rsMaxKrano.Rows(0)("fhkraappldt")
                        End If
                        If IsDBNull(rsMaxKrano.Rows(0)("fhkraipvdate")) Then
                            loUsrKRADetails.ddpfhkraipvdate.Text = ""
                        Else
                            loUsrKRADetails.ddpfhkraipvdate.DateTime = rsMaxKrano.Rows(0)("fhkraipvdate")
                        End If
                    End If

                    ' The remaining first-holder dates follow the same rule: null leaves the
                    ' editor blank. The second- and third-holder dates below instead show
                    ' gdDefaultNullDate for most nulls.
                    If IsDBNull(rsMaxKrano.Rows(0)("fhkracommencementdate")) Then
                        loUsrKRADetails.ddpfhkracommencementdate.Text = ""
                    Else
                        loUsrKRADetails.ddpfhkracommencementdate.DateTime = rsMaxKrano.Rows(0)("fhkracommencementdate")
                    End If

                    If IsDBNull(rsMaxKrano.Rows(0)("fhkranetworthdt")) Then
                        loUsrKRADetails.ddpfhkranetworthdt.Text = ""
                    Else
                        loUsrKRADetails.ddpfhkranetworthdt.DateTime = rsMaxKrano.Rows(0)("fhkranetworthdt")
                    End If

                    If IsDBNull(rsMaxKrano.Rows(0)("fhkracorrproofdt")) Then
                        loUsrKRADetails.ddpfhkracorrproofdt.Text = ""
                    Else
                        loUsrKRADetails.ddpfhkracorrproofdt.DateTime = rsMaxKrano.Rows(0)("fhkracorrproofdt")
                    End If

                    If IsDBNull(rsMaxKrano.Rows(0)("fhkrapfrproofdt")) Then
                        loUsrKRADetails.ddpfhkrapfrproofdt.Text = ""
                    Else
                        loUsrKRADetails.ddpfhkrapfrproofdt.DateTime = rsMaxKrano.Rows(0)("fhkrapfrproofdt")
                    End If

                    ' Account-holder type flag, holder type and central-KYC account type are read
                    ' from columns with no holder prefix. Their second and third holder
                    ' counterparts carry sh_/kra2 and th_/kra3 prefixes.
                    loUsrKRADetails.lekraAcHolderTypeFlag.EditValue = rsMaxKrano.Rows(0)("kraAcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.lekraAcHolderTypeFlag.Text = rsMaxKrano.Rows(0)("kraAcHolderTypeFlag").ToString.Trim

                    loUsrKRADetails.leAcHolderType.EditValue = rsMaxKrano.Rows(0)("AcHolderType").ToString.Trim
                    loUsrKRADetails.leAcHolderType.Text = rsMaxKrano.Rows(0)("AcHolderType").ToString.Trim

                    loUsrKRADetails.leAcTypeCentralKyc.EditValue = rsMaxKrano.Rows(0)("AcTypeCentralKyc").ToString.Trim
                    loUsrKRADetails.leAcTypeCentralKyc.Text = rsMaxKrano.Rows(0)("AcTypeCentralKyc").ToString.Trim

                    ' Father/spouse flag and prefix for the first holder are written to the
                    ' general-info control loUsrGenInfo, not to loUsrKRADetails. The other
                    ' holders' equivalents stay on the KRA control.
                    loUsrGenInfo.leFatherSpouseFlag.EditValue = rsMaxKrano.Rows(0)("fatherSpouseFlag").ToString.Trim
                    loUsrGenInfo.leFatherSpouseFlag.Text = rsMaxKrano.Rows(0)("fatherSpouseFlag").ToString.Trim

                    loUsrGenInfo.leFatherSpousePrefix.EditValue = rsMaxKrano.Rows(0)("fatherSpousePrefix").ToString.Trim
                    loUsrGenInfo.leFatherSpousePrefix.Text = rsMaxKrano.Rows(0)("fatherSpousePrefix").ToString.Trim

                    loUsrKRADetails.leCountryofIncorporation.EditValue = rsMaxKrano.Rows(0)("regOfIncorpCntry").ToString.Trim
                    loUsrKRADetails.leCountryofIncorporation.Text = rsMaxKrano.Rows(0)("regOfIncorpCntry").ToString.Trim

                    loUsrKRADetails.leCountryofResidence.EditValue = rsMaxKrano.Rows(0)("cntryOfRes").ToString.Trim
                    loUsrKRADetails.leCountryofResidence.Text = rsMaxKrano.Rows(0)("cntryOfRes").ToString.Trim

                    loUsrKRADetails.leIdentificationType.EditValue = rsMaxKrano.Rows(0)("identificationType").ToString.Trim
                    loUsrKRADetails.leIdentificationType.Text = rsMaxKrano.Rows(0)("identificationType").ToString.Trim

                    ' Tax id, IPV branch and employee code, declaration place and the CKYC number
                    ' are copied as plain trimmed text with no masking.
                    loUsrKRADetails.ctxtTaxIdNumber.Text = rsMaxKrano.Rows(0)("taxIdNumber").ToString.Trim

                    loUsrKRADetails.leTINIssuingCountry.EditValue = rsMaxKrano.Rows(0)("TINIssuingCountry").ToString.Trim
                    loUsrKRADetails.leTINIssuingCountry.Text = rsMaxKrano.Rows(0)("TINIssuingCountry").ToString.Trim

                    loUsrKRADetails.lePermanentAddressType.EditValue = rsMaxKrano.Rows(0)("fhkrapermanentaddresstype").ToString.Trim
                    loUsrKRADetails.lePermanentAddressType.Text = rsMaxKrano.Rows(0)("fhkrapermanentaddresstype").ToString.Trim

                    loUsrKRADetails.leCorrAddressType.EditValue = rsMaxKrano.Rows(0)("corraddresstype").ToString.Trim
                    loUsrKRADetails.leCorrAddressType.Text = rsMaxKrano.Rows(0)("corraddresstype").ToString.Trim

                    loUsrKRADetails.leRiskCategory.EditValue = rsMaxKrano.Rows(0)("riskCategory").ToString.Trim
                    loUsrKRADetails.leRiskCategory.Text = rsMaxKrano.Rows(0)("riskCategory").ToString.Trim

                    loUsrKRADetails.ctxtIPVBranch.Text = rsMaxKrano.Rows(0)("ipvinitbranch").ToString.Trim
                    loUsrKRADetails.ctxtIPVEMPCode.Text = rsMaxKrano.Rows(0)("ipvinitempcode").ToString.Trim

                    ' The declaration date follows the blank-on-null rule used for the other
                    ' first-holder dates.
                    If IsDBNull(rsMaxKrano.Rows(0)("kycDeclarationDate")) Then
                        loUsrKRADetails.ddpkycDeclarationDate.Text = ""
                    Else
                        loUsrKRADetails.ddpkycDeclarationDate.DateTime = rsMaxKrano.Rows(0)("kycDeclarationDate")
                    End If

                    loUsrKRADetails.ctxtDeclarationplace.Text = rsMaxKrano.Rows(0)("kycDeclarationPlace").ToString.Trim

                    loUsrKRADetails.ctxtckycno1.Text = rsMaxKrano.Rows(0)("fhkckycidnumber").ToString.Trim

                    loUsrKRADetails.lefhckycidproof.EditValue = rsMaxKrano.Rows(0)("fhkckycidproof").ToString.Trim
                    loUsrKRADetails.lefhckycidproof.Text = rsMaxKrano.Rows(0)("fhkckycidproof").ToString.Trim

                    ' The first-holder EID box is filled from the fhkraeduchold column.
                    loUsrKRADetails.ctxtfhkraEID.Text = rsMaxKrano.Rows(0)("fhkraeduchold").ToString.Trim

                    loUsrKRADetails.lefhkragender.EditValue = rsMaxKrano.Rows(0)("fhkragender").ToString.Trim
                    loUsrKRADetails.lefhkragender.Text = rsMaxKrano.Rows(0)("fhkragender").ToString.Trim

                    loUsrKRADetails.lefhkraAppType.EditValue = rsMaxKrano.Rows(0)("fhkraapptype").ToString.Trim
                    loUsrKRADetails.lefhkraAppType.Text = rsMaxKrano.Rows(0)("fhkraapptype").ToString.Trim

                    ' Name-as-per-PAN fields, the relation id, the VID and the KRA status are
                    ' copied as trimmed text with no fallback.
                    loUsrKRADetails.ctxtldnameasperPAN.Text = rsMaxKrano.Rows(0)("ldfhnaspanno").ToString.Trim

                    loUsrKRADetails.ctxtfhfnameaspan.Text = rsMaxKrano.Rows(0)("fhfnameaspan").ToString.Trim
                    loUsrKRADetails.ctxtfhmnameaspan.Text = rsMaxKrano.Rows(0)("fhmnameaspan").ToString.Trim
                    loUsrKRADetails.ctxtfhlnameaspan.Text = rsMaxKrano.Rows(0)("fhlnameaspan").ToString.Trim

                    loUsrKRADetails.ctxtfhRelId.Text = rsMaxKrano.Rows(0)("fhkrarelid").ToString.Trim
                    loUsrKRADetails.ctxtfhkravid.Text = rsMaxKrano.Rows(0)("fhkravid").ToString.Trim
                    loUsrKRADetails.ctxt1StHolderKrastatus.Text = rsMaxKrano.Rows(0)("fhkrastatus").ToString.Trim

                    ' The first-holder income date editor is filled from the THIncomedate column
                    ' selected in both first-holder lists. A null leaves the editor blank.
                    If IsDBNull(rsMaxKrano.Rows(0)("THIncomedate")) Then
                        loUsrKRADetails.ddpFHIncomedate.Text = ""
                    Else
                        loUsrKRADetails.ddpFHIncomedate.DateTime = rsMaxKrano.Rows(0)("THIncomedate")
                    End If

                    loUsrKRADetails.lefhkraupdatetype.EditValue = rsMaxKrano.Rows(0)("fhkraupdatetype").ToString.Trim
                    loUsrKRADetails.lefhkraupdatetype.Text = rsMaxKrano.Rows(0)("fhkraupdatetype").ToString.Trim
                    ' Only an exact "1" (after trimming) ticks the box. "0", "Y", an empty string
                    ' or a null all leave it unticked. The modified flag below uses the same rule.
                    If rsMaxKrano.Rows(0)("fhkracustflag").ToString.Trim = "1" Then
                        loUsrKRADetails.chkfhkracustomer.Checked = True
                    Else
                        loUsrKRADetails.chkfhkracustomer.Checked = False
                    End If

                    If rsMaxKrano.Rows(0)("fhkramodiflag").ToString.Trim = "1" Then
                        loUsrKRADetails.chkfhkramodified.Checked = True
                    Else
                        loUsrKRADetails.chkfhkramodified.Checked = False
                    End If
                Else
                    ' The query succeeded but matched no row. Unless gaClientInfo(16) is "90",
                    ' setkradetails takes over. With "90", the first-holder controls keep whatever
                    ' they held before.
                    If gaClientInfo(16) <> "90" Then
                        Call setkradetails()
                    End If
                End If
            Else
                ' Same fallback for a Nothing result from GetFromTable.
                If gaClientInfo(16) <> "90" Then
                    Call setkradetails()
                End If
            End If

            ' The second-holder read runs regardless of the first read's outcome, with the same
            ' three-column key filter. An empty first result is therefore usually empty here too.
            If mbmodifyrecord = False Then
                lsGetSql = ""
                ' Besides the second-holder columns, this list selects fhkraregno,
                ' fhkraothernationality and fhfatname. The fill code uses those columns for the
                ' second holder's registration number, other nationality and place of birth.
                lsGetSql = lsGetSql & " select shkraentity,shkraadharno" & vbCrLf
                lsGetSql = lsGetSql & " ,shkraoccupationother,shkrafathername,shkraisdno,shkrastdno,shkraresno,shkramobile" & vbCrLf
                lsGetSql = lsGetSql & "  ,shkraofficeno,shkrafax,shkraipvpersonname,shkraipvdesignation,shkraipvorgname,shkracorrstateother,shkrapfrstateother" & vbCrLf
                lsGetSql = lsGetSql & "   ,shkraannualincome,shkracorrcountry,shkracorraddproof,shkracorrrefid" & vbCrLf
                lsGetSql = lsGetSql & "   ,shkracorrstate,shkraipvflag,shkradocsubproof,shkramaritalstatus" & vbCrLf
                lsGetSql = lsGetSql & " ,shkranationality,shkraoccupation,shkrapanexmpcatg,shkrapanid,shkrapfraddproof" & vbCrLf
                lsGetSql = lsGetSql & "  ,shkrapfrrefid,shkrapfrcountry,shkrapfrstate,shkrapoliticalconn,shkraresproof,shkraresstatus" & vbCrLf
                lsGetSql = lsGetSql & " ,shkrapanattached,shkrapanexemp,shkragender,shkranetworth" & vbCrLf
                lsGetSql = lsGetSql & " ,shkracorraddressstate, shkramailingaddress,shkraipvdate" & vbCrLf
                ' Both modes list the same sh_ and sh* columns. The modify-mode list only moves
                ' SHIncomedate and the three fh columns earlier.
                lsGetSql = lsGetSql & " ,shkranetworthdt,shkracorraddproofdt,shkrapfraddproofdt,kra2AcHolderTypeFlag, sh_AcHolderType, sh_AcTypeCentralKyc, sh_fatherSpouseFlag, sh_fatherSpousePrefix, sh_regOfIncorpCntry, sh_cntryOfRes, sh_identificationType, sh_taxIdNumber, sh_TINIssuingCountry, sh_fhkrapermanentaddresstype, sh_corraddresstype, sh_riskCategory, sh_ipvinitbranch, sh_ipvinitempcode, sh_kycDeclarationDate, sh_kycDeclarationPlace, shgenmothername, SHckycidnumber, shckycidproof ,shEID, ldshnameaspanno, shfnameaspan , shmnameaspan, shlnameaspan,shrelid, shvid, shkrastatus, shkraupdatedate, shkraupdatetype, shcustflag, shmodiflag" & vbCrLf
                lsGetSql = lsGetSql & "   ,SHIncomedate,fhkraregno,fhkraothernationality,fhfatname" & vbCrLf
                lsGetSql = lsGetSql & " from ld_LdKycDetails" & vbCrLf
                lsGetSql = lsGetSql & " where fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and shkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and thkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            Else
                lsGetSql = ""
                lsGetSql = lsGetSql & " select shkraentity,shkraadharno" & vbCrLf
                lsGetSql = lsGetSql & " ,shkraoccupationother,shkrafathername,shkraisdno,shkrastdno,shkraresno,shkramobile" & vbCrLf
                lsGetSql = lsGetSql & "  ,shkraofficeno,shkrafax,shkraipvpersonname,shkraipvdesignation,shkraipvorgname,shkracorrstateother,shkrapfrstateother" & vbCrLf
                lsGetSql = lsGetSql & "   ,shkraannualincome,shkracorrcountry,shkracorraddproof,shkracorrrefid" & vbCrLf
                lsGetSql = lsGetSql & "   ,shkracorrstate,shkraipvflag,shkradocsubproof,shkramaritalstatus" & vbCrLf
                lsGetSql = lsGetSql & " ,shkranationality,shkraoccupation,shkrapanexmpcatg,shkrapanid,shkrapfraddproof" & vbCrLf
                lsGetSql = lsGetSql & "  ,shkrapfrrefid,shkrapfrcountry,shkrapfrstate,shkrapoliticalconn,shkraresproof,shkraresstatus" & vbCrLf
                lsGetSql = lsGetSql & " ,shkrapanattached,shkrapanexemp,shkragender,shkranetworth" & vbCrLf
                lsGetSql = lsGetSql & " ,shkracorraddressstate,shkramailingaddress,shkraipvdate,SHIncomedate,fhkraregno,fhkraothernationality,fhfatname" & vbCrLf
                lsGetSql = lsGetSql & " ,shkranetworthdt,shkracorraddproofdt,shkrapfraddproofdt,kra2AcHolderTypeFlag, sh_AcHolderType, sh_AcTypeCentralKyc, sh_fatherSpouseFlag, sh_fatherSpousePrefix, sh_regOfIncorpCntry, sh_cntryOfRes, sh_identificationType, sh_taxIdNumber, sh_TINIssuingCountry, sh_fhkrapermanentaddresstype, sh_corraddresstype, sh_riskCategory, sh_ipvinitbranch, sh_ipvinitempcode, sh_kycDeclarationDate, sh_kycDeclarationPlace, shgenmothername, SHckycidnumber, shckycidproof,shEID, ldshnameaspanno, shfnameaspan , shmnameaspan, shlnameaspan,shrelid, shvid, shkrastatus, shkraupdatedate, shkraupdatetype, shcustflag, shmodiflag" & vbCrLf
                lsGetSql = lsGetSql & " from ld_LdKycDetails" & vbCrLf
                lsGetSql = lsGetSql & " where fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and shkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and thkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            End If
            ' Same MAIN-only suffix, log and encrypt step, with a new random number drawn for this
            ' query.
            If gsdbtype = "MAIN" Then
                gsRandomNo = CStr(funSecureRnd())
                lsGetSql = lsGetSql & "#" & gsRandomNo
                Logger.WriteLog(LogCategory.Debug, "Sql : " & lsGetSql)
                lsGetSql = CommonCryptoEngine.EncryptSql(lsGetSql, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Sql : " & lsGetSql)
            End If
            ' Overwrites rsMaxKrano with the second-holder result; the first-holder table is no
            ' longer referenced.
            rsMaxKrano = clsDBAccess.GetFromTable(lsGetSql, clsModule.oConn, clsModule.oTrans, clsModule.gaDBParams(0), lsapptype, gsdbtype)

            ' There is no Else branch. A Nothing or empty result leaves every second-holder
            ' control untouched and does not call setkradetails.
            If rsMaxKrano IsNot Nothing Then
                If rsMaxKrano.Rows.Count > 0 Then
                    ' The raw number again goes to AccessibleDescription. The visible text uses
                    ' funEncryptAlphaNumeric in "Text" mode, whereas the first and third holders
                    ' use "TextMaskBox".
                    loUsrKRADetails.ctxtshkraadharno.Properties.AccessibleDescription = rsMaxKrano.Rows(0)("shkraadharno").ToString.Trim
                    loUsrKRADetails.ctxtshkraadharno.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("shkraadharno").ToString.Trim, "Text")
                    loUsrKRADetails.ntxtshkranetworth.Text = rsMaxKrano.Rows(0)("shkranetworth").ToString.Trim
                    ' The registration number box takes the fhkraregno column, the first-holder
                    ' column selected in this query.
                    loUsrKRADetails.ctxtshkraregno.Text = rsMaxKrano.Rows(0)("fhkraregno").ToString.Trim
                    loUsrKRADetails.ctxtshkraotheroccup.Text = rsMaxKrano.Rows(0)("shkraoccupationother").ToString.Trim
                    loUsrKRADetails.ctxtshkrafathername.Text = rsMaxKrano.Rows(0)("shkrafathername").ToString.Trim
                    ' A contact value equal to gsNotInUse is shown as blank. For example, a stored
                    ' value equal to gsNotInUse gives "", and any other value is shown trimmed.
                    ' The same test covers the STD, residence, mobile, office and fax numbers.
                    loUsrKRADetails.ctxtshkraisdno.Text = IIf(rsMaxKrano.Rows(0)("shkraisdno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("shkraisdno").ToString.Trim)
                    loUsrKRADetails.ctxtshkrastdno.Text = IIf(rsMaxKrano.Rows(0)("shkrastdno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("shkrastdno").ToString.Trim)
                    loUsrKRADetails.ctxtshkraresno.Text = IIf(rsMaxKrano.Rows(0)("shkraresno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("shkraresno").ToString.Trim)
                    loUsrKRADetails.ctxtshkramobile.Text = IIf(rsMaxKrano.Rows(0)("shkramobile").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("shkramobile").ToString.Trim)
                    loUsrKRADetails.ctxtshkraofficeno.Text = IIf(rsMaxKrano.Rows(0)("shkraofficeno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("shkraofficeno").ToString.Trim)
                    loUsrKRADetails.ctxtshkrafax.Text = IIf(rsMaxKrano.Rows(0)("shkrafax").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("shkrafax").ToString.Trim)
                    loUsrKRADetails.ctxtshkraIPVPersonname.Text = rsMaxKrano.Rows(0)("shkraipvpersonname").ToString.Trim
                    loUsrKRADetails.ctxtshkraIPVDesignation.Text = rsMaxKrano.Rows(0)("shkraipvdesignation").ToString.Trim
                    loUsrKRADetails.ctxtshkraIPVOrgname.Text = rsMaxKrano.Rows(0)("shkraipvorgname").ToString.Trim
                    loUsrKRADetails.ctxtshkracorrstateother.Text = rsMaxKrano.Rows(0)("shkracorrstateother").ToString.Trim
                    loUsrKRADetails.ctxtshkrapfrstateother.Text = rsMaxKrano.Rows(0)("shkrapfrstateother").ToString.Trim
                    loUsrKRADetails.leshkraannualincome.EditValue = rsMaxKrano.Rows(0)("shkraannualincome").ToString.Trim
                    loUsrKRADetails.leshkraannualincome.Text = rsMaxKrano.Rows(0)("shkraannualincome").ToString.Trim
                    loUsrKRADetails.leshkracorrcountry.EditValue = rsMaxKrano.Rows(0)("shkracorrcountry").ToString.Trim
                    loUsrKRADetails.leshkracorrcountry.Text = rsMaxKrano.Rows(0)("shkracorrcountry").ToString.Trim
                    loUsrKRADetails.leshkracorraddproof.EditValue = rsMaxKrano.Rows(0)("shkracorraddproof").ToString.Trim
                    loUsrKRADetails.leshkracorraddproof.Text = rsMaxKrano.Rows(0)("shkracorraddproof").ToString.Trim
                    ' With "ADHAR" as the correspondence proof, the reference id goes through
                    ' funEncryptAlphaNumeric in "Text" mode; other codes show the raw id.
                    If loUsrKRADetails.leshkracorraddproof.Text.Trim = "ADHAR" Then
                        loUsrKRADetails.ctxtshkracorrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("shkracorrrefid").ToString.Trim, "Text")
                    Else
                        loUsrKRADetails.ctxtshkracorrrefid.Text = rsMaxKrano.Rows(0)("shkracorrrefid").ToString.Trim
                    End If
                    ' When gaClientInfo(16) is "90", the ADHAR test is repeated against EditValue,
                    ' which was assigned a trimmed string a few lines earlier. It rebuilds the
                    ' text from the same row value in the same mode, so the result matches the
                    ' branch above whenever EditValue and Text carry the same code.
                    If gaClientInfo(16) = "90" Then
                        If loUsrKRADetails.leshkracorraddproof.EditValue.ToString.Trim = "ADHAR" Then
                            loUsrKRADetails.ctxtshkracorrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("shkracorrrefid").ToString.Trim, "Text")
                        End If
                    End If
                    ' The correspondence state comes from shkracorraddressstate. Unlike the first
                    ' holder, no default applies, so a blank stored state stays blank.
                    loUsrKRADetails.leshkracorrstate.EditValue = rsMaxKrano.Rows(0)("shkracorraddressstate").ToString.Trim
                    loUsrKRADetails.leshkracorrstate.Text = rsMaxKrano.Rows(0)("shkracorraddressstate").ToString.Trim
                    loUsrKRADetails.leshkraipvflag.EditValue = rsMaxKrano.Rows(0)("shkraipvflag").ToString.Trim
                    loUsrKRADetails.leshkraipvflag.Text = rsMaxKrano.Rows(0)("shkraipvflag").ToString.Trim
                    loUsrKRADetails.leshkradocsubproof.EditValue = rsMaxKrano.Rows(0)("shkradocsubproof").ToString.Trim
                    loUsrKRADetails.leshkradocsubproof.Text = rsMaxKrano.Rows(0)("shkradocsubproof").ToString.Trim
                    loUsrKRADetails.leshkramaritalstatus.EditValue = rsMaxKrano.Rows(0)("shkramaritalstatus").ToString.Trim
                    loUsrKRADetails.leshkramaritalstatus.Text = rsMaxKrano.Rows(0)("shkramaritalstatus").ToString.Trim
                    loUsrKRADetails.leshkranationality.EditValue = rsMaxKrano.Rows(0)("shkranationality").ToString.Trim
                    loUsrKRADetails.leshkranationality.Text = rsMaxKrano.Rows(0)("shkranationality").ToString.Trim
                    loUsrKRADetails.leshkraoccupation.EditValue = rsMaxKrano.Rows(0)("shkraoccupation").ToString.Trim
                    loUsrKRADetails.leshkraoccupation.Text = rsMaxKrano.Rows(0)("shkraoccupation").ToString.Trim
                    loUsrKRADetails.leshkrapanexmpcatg.EditValue = rsMaxKrano.Rows(0)("shkrapanexmpcatg").ToString.Trim
                    loUsrKRADetails.leshkrapanexmpcatg.Text = rsMaxKrano.Rows(0)("shkrapanexmpcatg").ToString.Trim
                    loUsrKRADetails.leshkrapanid.EditValue = rsMaxKrano.Rows(0)("shkrapanid").ToString.Trim
                    loUsrKRADetails.leshkrapanid.Text = rsMaxKrano.Rows(0)("shkrapanid").ToString.Trim
                    loUsrKRADetails.leshkrapfraddproof.EditValue = rsMaxKrano.Rows(0)("shkrapfraddproof").ToString.Trim
                    loUsrKRADetails.leshkrapfraddproof.Text = rsMaxKrano.Rows(0)("shkrapfraddproof").ToString.Trim
                    ' PFR reference id follows the same ADHAR rule in "Text" mode.
                    If loUsrKRADetails.leshkrapfraddproof.Text.Trim = "ADHAR" Then
                        loUsrKRADetails.ctxtshkrapfrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("shkrapfrrefid").ToString.Trim, "Text")
                    Else
                        loUsrKRADetails.ctxtshkrapfrrefid.Text = rsMaxKrano.Rows(0)("shkrapfrrefid").ToString.Trim
                    End If
                    ' The same repeat of the ADHAR check on EditValue for gaClientInfo(16) "90",
                    ' this time for the PFR reference id.
                    If gaClientInfo(16) = "90" Then
                        If loUsrKRADetails.leshkrapfraddproof.EditValue.ToString.Trim = "ADHAR" Then
                            loUsrKRADetails.ctxtshkrapfrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("shkrapfrrefid").ToString.Trim, "Text")
                        End If
                    End If
                    loUsrKRADetails.leshkrapfrcountry.EditValue = rsMaxKrano.Rows(0)("shkrapfrcountry").ToString.Trim
                    loUsrKRADetails.leshkrapfrcountry.Text = rsMaxKrano.Rows(0)("shkrapfrcountry").ToString.Trim
                    loUsrKRADetails.leshkrapfrstate.EditValue = rsMaxKrano.Rows(0)("shkrapfrstate").ToString.Trim
                    loUsrKRADetails.leshkrapfrstate.Text = rsMaxKrano.Rows(0)("shkrapfrstate").ToString.Trim
                    loUsrKRADetails.leshkrapoliticalconn.EditValue = rsMaxKrano.Rows(0)("shkrapoliticalconn").ToString.Trim
                    loUsrKRADetails.leshkrapoliticalconn.Text = rsMaxKrano.Rows(0)("shkrapoliticalconn").ToString.Trim
                    loUsrKRADetails.leshkraresproof.EditValue = rsMaxKrano.Rows(0)("shkraresproof").ToString.Trim
                    loUsrKRADetails.leshkraresproof.Text = rsMaxKrano.Rows(0)("shkraresproof").ToString.Trim
                    loUsrKRADetails.leshkraresstatus.EditValue = rsMaxKrano.Rows(0)("shkraresstatus").ToString.Trim
                    loUsrKRADetails.leshkraresstatus.Text = rsMaxKrano.Rows(0)("shkraresstatus").ToString.Trim
                    loUsrKRADetails.leshkrapanattached.EditValue = rsMaxKrano.Rows(0)("shkrapanattached").ToString.Trim
                    loUsrKRADetails.leshkrapanattached.Text = rsMaxKrano.Rows(0)("shkrapanattached").ToString.Trim
                    loUsrKRADetails.leshkrapanexemp.EditValue = rsMaxKrano.Rows(0)("shkrapanexemp").ToString.Trim
                    loUsrKRADetails.leshkrapanexemp.Text = rsMaxKrano.Rows(0)("shkrapanexemp").ToString.Trim
                    loUsrKRADetails.leshkragender.EditValue = rsMaxKrano.Rows(0)("shkragender").ToString.Trim
                    loUsrKRADetails.leshkragender.Text = rsMaxKrano.Rows(0)("shkragender").ToString.Trim
                    ' Other nationality is taken from the fhkraothernationality column, and only
                    ' EditValue is set.
                    loUsrKRADetails.leshkraothernationality.EditValue = rsMaxKrano.Rows(0)("fhkraothernationality").ToString.Trim
                    ' Null dates show gdDefaultNullDate instead of a blank editor. IIf returns an
                    ' Object that is converted to text on assignment to Text. The same rule covers
                    ' the other three proof dates.
                    loUsrKRADetails.ddpshkraipvdate.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("shkraipvdate")), gdDefaultNullDate, rsMaxKrano.Rows(0)("shkraipvdate"))
                    loUsrKRADetails.ddpshkranetworthdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("shkranetworthdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("shkranetworthdt"))
                    loUsrKRADetails.ddpshkracorraddproofdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("shkracorraddproofdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("shkracorraddproofdt"))
                    loUsrKRADetails.ddpshkrapfraddproofdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("shkrapfraddproofdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("shkrapfraddproofdt"))

                    ' The second place-of-birth box reads the same fhfatname column as the first.
                    loUsrKRADetails.ctxtkra2PlaceofBirth.Text = CStr(GetDBValue(Of String)(rsMaxKrano.Rows(0)("fhfatname")))

                    loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue = rsMaxKrano.Rows(0)("kra2AcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.leshkraAcHolderTypeFlag.Text = rsMaxKrano.Rows(0)("kra2AcHolderTypeFlag").ToString.Trim

                    loUsrKRADetails.leshAcHolderType.EditValue = rsMaxKrano.Rows(0)("sh_AcHolderType").ToString.Trim
                    loUsrKRADetails.leshAcHolderType.Text = rsMaxKrano.Rows(0)("sh_AcHolderType").ToString.Trim

                    loUsrKRADetails.leshAcTypeCentralKyc.EditValue = rsMaxKrano.Rows(0)("sh_AcTypeCentralKyc").ToString.Trim
                    loUsrKRADetails.leshAcTypeCentralKyc.Text = rsMaxKrano.Rows(0)("sh_AcTypeCentralKyc").ToString.Trim

                    loUsrKRADetails.leshFatherSpouseFlag.EditValue = rsMaxKrano.Rows(0)("sh_fatherSpouseFlag").ToString.Trim
                    loUsrKRADetails.leshFatherSpouseFlag.Text = rsMaxKrano.Rows(0)("sh_fatherSpouseFlag").ToString.Trim

                    loUsrKRADetails.leshFatherSpousePrefix.EditValue = rsMaxKrano.Rows(0)("sh_fatherSpousePrefix").ToString.Trim
                    loUsrKRADetails.leshFatherSpousePrefix.Text = rsMaxKrano.Rows(0)("sh_fatherSpousePrefix").ToString.Trim

                    loUsrKRADetails.leshCountryofIncorporation.EditValue = rsMaxKrano.Rows(0)("sh_regOfIncorpCntry").ToString.Trim
                    loUsrKRADetails.leshCountryofIncorporation.Text = rsMaxKrano.Rows(0)("sh_regOfIncorpCntry").ToString.Trim

                    loUsrKRADetails.leshCountryofResidence.EditValue = rsMaxKrano.Rows(0)("sh_cntryOfRes").ToString.Trim
                    loUsrKRADetails.leshCountryofResidence.Text = rsMaxKrano.Rows(0)("sh_cntryOfRes").ToString.Trim

                    loUsrKRADetails.leshIdentificationType.EditValue = rsMaxKrano.Rows(0)("sh_identificationType").ToString.Trim
                    loUsrKRADetails.leshIdentificationType.Text = rsMaxKrano.Rows(0)("sh_identificationType").ToString.Trim

                    loUsrKRADetails.ctxtshTaxIdNumber.Text = rsMaxKrano.Rows(0)("sh_taxIdNumber").ToString.Trim

                    loUsrKRADetails.leshTINIssuingCountry.EditValue = rsMaxKrano.Rows(0)("sh_TINIssuingCountry").ToString.Trim
                    loUsrKRADetails.leshTINIssuingCountry.Text = rsMaxKrano.Rows(0)("sh_TINIssuingCountry").ToString.Trim

                    loUsrKRADetails.leshPermanentAddressType.EditValue = rsMaxKrano.Rows(0)("sh_fhkrapermanentaddresstype").ToString.Trim
                    loUsrKRADetails.leshPermanentAddressType.Text = rsMaxKrano.Rows(0)("sh_fhkrapermanentaddresstype").ToString.Trim

                    loUsrKRADetails.leshCorrAddressType.EditValue = rsMaxKrano.Rows(0)("sh_corraddresstype").ToString.Trim
                    loUsrKRADetails.leshCorrAddressType.Text = rsMaxKrano.Rows(0)("sh_corraddresstype").ToString.Trim

                    loUsrKRADetails.leshRiskCategory.EditValue = rsMaxKrano.Rows(0)("sh_riskCategory").ToString.Trim
                    loUsrKRADetails.leshRiskCategory.Text = rsMaxKrano.Rows(0)("sh_riskCategory").ToString.Trim

                    loUsrKRADetails.ctxtshIPVBranch.Text = rsMaxKrano.Rows(0)("sh_ipvinitbranch").ToString.Trim
                    loUsrKRADetails.ctxtshIPVEMPCode.Text = rsMaxKrano.Rows(0)("sh_ipvinitempcode").ToString.Trim

                    ' The declaration date uses the blank-on-null rule, unlike the other
                    ' second-holder dates, which fall back to gdDefaultNullDate.
                    If IsDBNull(rsMaxKrano.Rows(0)("sh_kycDeclarationDate")) Then
                        loUsrKRADetails.ddpshkycDeclarationDate.Text = ""
                    Else
                        loUsrKRADetails.ddpshkycDeclarationDate.DateTime = rsMaxKrano.Rows(0)("sh_kycDeclarationDate")
                    End If

                    loUsrKRADetails.ctxtshDeclarationplace.Text = rsMaxKrano.Rows(0)("sh_kycDeclarationPlace").ToString.Trim

                    ' The mother's name for the second holder is filled here on the KRA control.
                    ' The first-holder block has no matching field.
                    loUsrKRADetails.ctxtshGenmothername.Text = rsMaxKrano.Rows(0)("shgenmothername").ToString.Trim

                    loUsrKRADetails.ctxtckycno2.Text = rsMaxKrano.Rows(0)("SHckycidnumber").ToString.Trim

                    loUsrKRADetails.leshckycidproof.EditValue = rsMaxKrano.Rows(0)("shckycidproof").ToString.Trim
                    loUsrKRADetails.leshckycidproof.Text = rsMaxKrano.Rows(0)("shckycidproof").ToString.Trim

                    loUsrKRADetails.ctxtshkraEID.Text = rsMaxKrano.Rows(0)("shEID").ToString.Trim
                    loUsrKRADetails.ctxtldshnameasperPAN.Text = rsMaxKrano.Rows(0)("ldshnameaspanno").ToString.Trim

                    loUsrKRADetails.ctxtshfnameaspan.Text = rsMaxKrano.Rows(0)("shfnameaspan").ToString.Trim
                    loUsrKRADetails.ctxtshmnameaspan.Text = rsMaxKrano.Rows(0)("shmnameaspan").ToString.Trim
                    loUsrKRADetails.ctxtshlnameaspan.Text = rsMaxKrano.Rows(0)("shlnameaspan").ToString.Trim

                    loUsrKRADetails.ctxtShRelId.Text = rsMaxKrano.Rows(0)("shrelid").ToString.Trim
                    loUsrKRADetails.ctxtshkravid.Text = rsMaxKrano.Rows(0)("shvid").ToString.Trim
                    loUsrKRADetails.ctxt2ndHolderKrastatus.Text = rsMaxKrano.Rows(0)("shkrastatus").ToString.Trim

                    ' DataTable column lookup falls back to a case-insensitive match when no exact
                    ' name exists, so "shIncomedate" finds the selected SHIncomedate column. A
                    ' null shows gdDefaultNullDate.
                    loUsrKRADetails.ddpSHIncomedate.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("shIncomedate")), gdDefaultNullDate, rsMaxKrano.Rows(0)("shIncomedate"))

                    loUsrKRADetails.leshkraupdatetype.EditValue = rsMaxKrano.Rows(0)("shkraupdatetype").ToString.Trim
                    loUsrKRADetails.leshkraupdatetype.Text = rsMaxKrano.Rows(0)("shkraupdatetype").ToString.Trim

                    ' Customer and modified flags tick only on an exact "1", as for the first
                    ' holder.
                    If rsMaxKrano.Rows(0)("shcustflag").ToString.Trim = "1" Then
                        loUsrKRADetails.chkshkracustomer.Checked = True
                    Else
                        loUsrKRADetails.chkshkracustomer.Checked = False
                    End If

                    If rsMaxKrano.Rows(0)("shmodiflag").ToString.Trim = "1" Then
                        loUsrKRADetails.chkshkramodified.Checked = True
                    Else
                        loUsrKRADetails.chkshkramodified.Checked = False
                    End If
                End If
            End If

            ' Releases the second-holder table before the third query; the next GetFromTable call
            ' assigns a fresh result anyway.
            rsMaxKrano = Nothing

            ' Third read. In modify mode the column list adds mailing fields that the new-record
            ' list does not select.
            If mbmodifyrecord = False Then
                ' New-record list for the third holder. It also carries THIncomedate and
                ' fhfatname, which the fill code below reads.
                lsGetSql = ""
                lsGetSql = lsGetSql & " select thkraentity ,thkraadharno,thkranetworth,thkrafathername,thkraisdno,thkrastdno,thkraresidence,thkramobile,thkraofficeno,thkrafaxno,THIncomedate,fhfatname" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraregno,thkraoccupationother,thkraipvpersonname,thkraipvdesignation,thkraipvorgname" & vbCrLf
                lsGetSql = lsGetSql & " ,thkracorrstateother,thkrapfrstateother,thkraannualincome" & vbCrLf
                lsGetSql = lsGetSql & " ,thkracorrcountry,thkracorraddproof,thkracorrrefid,thkraothernationality,thkracorrstate" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraipvflag,thdocsubproof,thmaritalstatus,thnationality" & vbCrLf
                lsGetSql = lsGetSql & " ,thoccupation,thpanexmpcatg,thpanid,thpfraddproof" & vbCrLf
                lsGetSql = lsGetSql & " ,thpfrrefid,thpfrcountry,thpfrstate" & vbCrLf
                ' Includes thkraipvdt, thkraannualincdate and the th_ central-KYC columns. Every
                ' name the fill code reads must be present in both this list and the modify-mode
                ' list.
                lsGetSql = lsGetSql & " ,thpoliticalconn,thkraresproof,thkraresstatus,thpancopyattached,thpanexempted,thgender,thkraipvdt,thkranetworthdt,thkracorraddproofdt,thpfraddproofdt,thkraannualincdate,kra3AcHolderTypeFlag, th_AcHolderType, th_AcTypeCentralKyc, th_fatherSpouseFlag, th_fatherSpousePrefix, th_regOfIncorpCntry, th_cntryOfRes, th_identificationType, th_taxIdNumber, th_TINIssuingCountry, th_fhkrapermanentaddresstype, th_corraddresstype, th_riskCategory, th_ipvinitbranch, th_ipvinitempcode, th_kycDeclarationDate, th_kycDeclarationPlace, thgenmothername, THckycidnumber, thckycidproof, thEID, ldthnameaspanno, thfnameaspan , thmnameaspan, thlnameaspan,threlid, thvid, thkrastatus, thkraupdatedate, thkraupdatetype, thcustflag, thmodiflag" & vbCrLf
                lsGetSql = lsGetSql & " from ld_LdKycDetails" & vbCrLf
                lsGetSql = lsGetSql & " where fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and shkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and thkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            Else
                ' The modify-mode third-holder list selects the same columns the fill code reads,
                ' in a different order.
                lsGetSql = ""
                lsGetSql = lsGetSql & " select thkraentity,thkraadharno" & vbCrLf
                lsGetSql = lsGetSql & " ,thkraoccupationother,thkrafathername,thkraisdno,thkrastdno,thkraresidence,thkramobile" & vbCrLf
                lsGetSql = lsGetSql & "  ,thkraofficeno,thkrafaxno,thkraipvpersonname,thkraipvdesignation,thkraipvorgname,thkracorrstateother,thkrapfrstateother" & vbCrLf
                lsGetSql = lsGetSql & "   ,thkraannualincome,thkracorrcountry,thkracorraddproof,thkracorrrefid" & vbCrLf
                lsGetSql = lsGetSql & "   ,thkracorrstate,thkraipvflag,thdocsubproof,thmaritalstatus" & vbCrLf
                lsGetSql = lsGetSql & " ,thnationality,thoccupation,thpanexmpcatg,thpanid,thpfraddproof" & vbCrLf
                lsGetSql = lsGetSql & "  ,thpfrrefid,thpfrcountry,thpfrstate,thpoliticalconn,thkraresproof,thkraresstatus" & vbCrLf
                lsGetSql = lsGetSql & "   ,thpancopyattached,thpanexempted,thgender,thkranetworth" & vbCrLf
                lsGetSql = lsGetSql & " ,thcranr,thcorraddressstate,thmailingaddress,thkraipvdt,thkraregno,thkraothernationality,THIncomedate,fhfatname" & vbCrLf
                lsGetSql = lsGetSql & " ,thkranetworthdt,thkracorraddproofdt,thpfraddproofdt,kra3AcHolderTypeFlag, th_AcHolderType, th_AcTypeCentralKyc, th_fatherSpouseFlag, th_fatherSpousePrefix, th_regOfIncorpCntry, th_cntryOfRes, th_identificationType, th_taxIdNumber, th_TINIssuingCountry, th_fhkrapermanentaddresstype, th_corraddresstype, th_riskCategory, th_ipvinitbranch, th_ipvinitempcode, th_kycDeclarationDate, th_kycDeclarationPlace, thgenmothername, THckycidnumber, thckycidproof, thEID, ldthnameaspanno, thfnameaspan , thmnameaspan, thlnameaspan,threlid, thvid, thkrastatus, thkraupdatedate, thkraupdatetype, thcustflag, thmodiflag" & vbCrLf
                lsGetSql = lsGetSql & " from ld_LdKycDetails" & vbCrLf
                lsGetSql = lsGetSql & " where fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and shkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
                lsGetSql = lsGetSql & " and thkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            End If
            ' Same MAIN-only suffix, log and encrypt step, with a new random number for the third
            ' query.
            If gsdbtype = "MAIN" Then
                gsRandomNo = CStr(funSecureRnd())
                lsGetSql = lsGetSql & "#" & gsRandomNo
                Logger.WriteLog(LogCategory.Debug, "Sql : " & lsGetSql)
                lsGetSql = CommonCryptoEngine.EncryptSql(lsGetSql, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Sql : " & lsGetSql)
            End If
            ' The third-holder result replaces rsMaxKrano; nothing from the earlier reads is kept
            ' in it.
            rsMaxKrano = clsDBAccess.GetFromTable(lsGetSql, clsModule.oConn, clsModule.oTrans, clsModule.gaDBParams(0), lsapptype, gsdbtype)

            ' ChangeModificationStatus and the tab switch sit inside this test but outside the
            ' row-count test. They run whenever a table came back, even an empty one, and are
            ' skipped only when the result is Nothing.
            If rsMaxKrano IsNot Nothing Then
                If rsMaxKrano.Rows.Count > 0 Then
                    ' Same raw-plus-transformed pattern as the first holder, in "TextMaskBox"
                    ' mode.
                    loUsrKRADetails.ctxtthkraadharno.Properties.AccessibleDescription = rsMaxKrano.Rows(0)("thkraadharno").ToString.Trim
                    loUsrKRADetails.ctxtthkraadharno.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("thkraadharno").ToString.Trim, "TextMaskBox")
                    loUsrKRADetails.ntxtthkranetworth.Text = rsMaxKrano.Rows(0)("thkranetworth").ToString.Trim
                    loUsrKRADetails.ctxtthkraregno.Text = rsMaxKrano.Rows(0)("thkraregno").ToString.Trim
                    loUsrKRADetails.ctxtthkraotheroccupation.Text = rsMaxKrano.Rows(0)("thkraoccupationother").ToString.Trim
                    loUsrKRADetails.ctxtthkrafathername.Text = rsMaxKrano.Rows(0)("thkrafathername").ToString.Trim
                    ' Contact numbers equal to gsNotInUse are shown blank, as for the second
                    ' holder.
                    loUsrKRADetails.ctxtthkraisdno.Text = IIf(rsMaxKrano.Rows(0)("thkraisdno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("thkraisdno").ToString.Trim)
                    loUsrKRADetails.ctxtthkrastdno.Text = IIf(rsMaxKrano.Rows(0)("thkrastdno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("thkrastdno").ToString.Trim)
                    loUsrKRADetails.ctxtthkraresidence.Text = IIf(rsMaxKrano.Rows(0)("thkraresidence").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("thkraresidence").ToString.Trim)
                    loUsrKRADetails.ctxtthkramobile.Text = IIf(rsMaxKrano.Rows(0)("thkramobile").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("thkramobile").ToString.Trim)
                    loUsrKRADetails.ctxtthkraofficeno.Text = IIf(rsMaxKrano.Rows(0)("thkraofficeno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("thkraofficeno").ToString.Trim)
                    loUsrKRADetails.ctxtthkrafaxno.Text = IIf(rsMaxKrano.Rows(0)("thkrafaxno").ToString.Trim = gsNotInUse, "", rsMaxKrano.Rows(0)("thkrafaxno").ToString.Trim)
                    loUsrKRADetails.ctxtthkraIPVPersonname.Text = rsMaxKrano.Rows(0)("thkraipvpersonname").ToString.Trim
                    loUsrKRADetails.ctxtthkraIPVDesignation.Text = rsMaxKrano.Rows(0)("thkraipvdesignation").ToString.Trim
                    loUsrKRADetails.ctxtthkraIPVOrgname.Text = rsMaxKrano.Rows(0)("thkraipvorgname").ToString.Trim
                    loUsrKRADetails.ctxtthkracorrstateother.Text = rsMaxKrano.Rows(0)("thkracorrstateother").ToString.Trim
                    loUsrKRADetails.ctxtthkrapfrstateother.Text = rsMaxKrano.Rows(0)("thkrapfrstateother").ToString.Trim
                    loUsrKRADetails.lethkraannualincome.EditValue = rsMaxKrano.Rows(0)("thkraannualincome").ToString.Trim
                    loUsrKRADetails.lethkraannualincome.Text = rsMaxKrano.Rows(0)("thkraannualincome").ToString.Trim
                    loUsrKRADetails.lethkracorrcountry.EditValue = rsMaxKrano.Rows(0)("thkracorrcountry").ToString.Trim
                    loUsrKRADetails.lethkracorrcountry.Text = rsMaxKrano.Rows(0)("thkracorrcountry").ToString.Trim
                    loUsrKRADetails.lethkracorraddproof.EditValue = rsMaxKrano.Rows(0)("thkracorraddproof").ToString.Trim
                    loUsrKRADetails.lethkracorraddproof.Text = rsMaxKrano.Rows(0)("thkracorraddproof").ToString.Trim
                    ' The third holder uses "TextMask" mode for an ADHAR correspondence reference
                    ' id, matching the first holder rather than the second.
                    If loUsrKRADetails.lethkracorraddproof.Text.Trim = "ADHAR" Then
                        loUsrKRADetails.ctxtthkracorrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("thkracorrrefid").ToString.Trim, "TextMask")
                    Else
                        loUsrKRADetails.ctxtthkracorrrefid.Text = rsMaxKrano.Rows(0)("thkracorrrefid").ToString.Trim
                    End If
                    ' The gaClientInfo(16) "90" repeat rebuilds the correspondence reference id
                    ' from the row in the same "TextMask" mode.
                    If gaClientInfo(16) = "90" Then
                        If loUsrKRADetails.lethkracorraddproof.EditValue.ToString.Trim = "ADHAR" Then
                            loUsrKRADetails.ctxtthkracorrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("thkracorrrefid").ToString.Trim, "TextMask")
                        End If
                    End If

                    ' The correspondence state is read from thkracorrstate, which both
                    ' third-holder lists select. No default state is applied when it is blank.
                    loUsrKRADetails.lethkracorrstate.EditValue = rsMaxKrano.Rows(0)("thkracorrstate").ToString.Trim
                    loUsrKRADetails.lethkracorrstate.Text = rsMaxKrano.Rows(0)("thkracorrstate").ToString.Trim
                    loUsrKRADetails.lethkraipvflag.EditValue = rsMaxKrano.Rows(0)("thkraipvflag").ToString.Trim
                    loUsrKRADetails.lethkraipvflag.Text = rsMaxKrano.Rows(0)("thkraipvflag").ToString.Trim
                    loUsrKRADetails.lethkradocsubproof.EditValue = rsMaxKrano.Rows(0)("thdocsubproof").ToString.Trim
                    loUsrKRADetails.lethkradocsubproof.Text = rsMaxKrano.Rows(0)("thdocsubproof").ToString.Trim
                    loUsrKRADetails.lethkramaritalstatus.EditValue = rsMaxKrano.Rows(0)("thmaritalstatus").ToString.Trim
                    loUsrKRADetails.lethkramaritalstatus.Text = rsMaxKrano.Rows(0)("thmaritalstatus").ToString.Trim
                    loUsrKRADetails.lethkranationality.EditValue = rsMaxKrano.Rows(0)("thnationality").ToString.Trim
                    loUsrKRADetails.lethkranationality.Text = rsMaxKrano.Rows(0)("thnationality").ToString.Trim
                    loUsrKRADetails.lethkraoccupation.EditValue = rsMaxKrano.Rows(0)("thoccupation").ToString.Trim
                    loUsrKRADetails.lethkraoccupation.Text = rsMaxKrano.Rows(0)("thoccupation").ToString.Trim
                    loUsrKRADetails.lethkrapanexmpcateg.EditValue = rsMaxKrano.Rows(0)("thpanexmpcatg").ToString.Trim
                    loUsrKRADetails.lethkrapanexmpcateg.Text = rsMaxKrano.Rows(0)("thpanexmpcatg").ToString.Trim
                    loUsrKRADetails.lethkrapanid.EditValue = rsMaxKrano.Rows(0)("thpanid").ToString.Trim
                    loUsrKRADetails.lethkrapanid.Text = rsMaxKrano.Rows(0)("thpanid").ToString.Trim
                    loUsrKRADetails.lethkrapfraddproof.EditValue = rsMaxKrano.Rows(0)("thpfraddproof").ToString.Trim
                    loUsrKRADetails.lethkrapfraddproof.Text = rsMaxKrano.Rows(0)("thpfraddproof").ToString.Trim
                    ' The PFR reference id follows the same ADHAR rule in "TextMask" mode.
                    If loUsrKRADetails.lethkrapfraddproof.Text.Trim = "ADHAR" Then
                        loUsrKRADetails.ctxtthkrapfrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("thpfrrefid").ToString.Trim, "TextMask")
                    Else
                        loUsrKRADetails.ctxtthkrapfrrefid.Text = rsMaxKrano.Rows(0)("thpfrrefid").ToString.Trim
                    End If
                    ' The gaClientInfo(16) "90" repeat applies the same rebuild to the PFR
                    ' reference id.
                    If gaClientInfo(16) = "90" Then
                        If loUsrKRADetails.lethkrapfraddproof.EditValue.ToString.Trim = "ADHAR" Then
                            loUsrKRADetails.ctxtthkrapfrrefid.Text = funEncryptAlphaNumeric(rsMaxKrano.Rows(0)("thpfrrefid").ToString.Trim, "TextMask")
                        End If
                    End If
                    loUsrKRADetails.lethkrapfrcountry.EditValue = rsMaxKrano.Rows(0)("thpfrcountry").ToString.Trim
                    loUsrKRADetails.lethkrapfrcountry.Text = rsMaxKrano.Rows(0)("thpfrcountry").ToString.Trim
                    loUsrKRADetails.lethkrapfrstate.EditValue = rsMaxKrano.Rows(0)("thpfrstate").ToString.Trim
                    loUsrKRADetails.lethkrapfrstate.Text = rsMaxKrano.Rows(0)("thpfrstate").ToString.Trim
                    loUsrKRADetails.lethkrapoliticalconn.EditValue = rsMaxKrano.Rows(0)("thpoliticalconn").ToString.Trim
                    loUsrKRADetails.lethkrapoliticalconn.Text = rsMaxKrano.Rows(0)("thpoliticalconn").ToString.Trim
                    loUsrKRADetails.lethkraresproof.EditValue = rsMaxKrano.Rows(0)("thkraresproof").ToString.Trim
                    loUsrKRADetails.lethkraresproof.Text = rsMaxKrano.Rows(0)("thkraresproof").ToString.Trim
                    loUsrKRADetails.lethkraresstatus.EditValue = rsMaxKrano.Rows(0)("thkraresstatus").ToString.Trim
                    loUsrKRADetails.lethkraresstatus.Text = rsMaxKrano.Rows(0)("thkraresstatus").ToString.Trim
                    loUsrKRADetails.lethkrapancopyattached.EditValue = rsMaxKrano.Rows(0)("thpancopyattached").ToString.Trim
                    loUsrKRADetails.lethkrapancopyattached.Text = rsMaxKrano.Rows(0)("thpancopyattached").ToString.Trim
                    loUsrKRADetails.lethkrapanexempted.EditValue = rsMaxKrano.Rows(0)("thpanexempted").ToString.Trim
                    loUsrKRADetails.lethkrapanexempted.Text = rsMaxKrano.Rows(0)("thpanexempted").ToString.Trim
                    loUsrKRADetails.lethkragender.EditValue = rsMaxKrano.Rows(0)("thgender").ToString.Trim
                    loUsrKRADetails.lethkragender.Text = rsMaxKrano.Rows(0)("thgender").ToString.Trim
                    loUsrKRADetails.lethkraothernationality.EditValue = rsMaxKrano.Rows(0)("thkraothernationality").ToString.Trim
                    ' Null proof dates fall back to gdDefaultNullDate, as for the second holder.
                    loUsrKRADetails.ddpthkraipvdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("thkraipvdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("thkraipvdt"))
                    loUsrKRADetails.ddpthkranetworthdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("thkranetworthdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("thkranetworthdt"))
                    loUsrKRADetails.ddpthkracorraddproofdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("thkracorraddproofdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("thkracorraddproofdt"))
                    loUsrKRADetails.ddpthkrapfraddproofdt.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("thpfraddproofdt")), gdDefaultNullDate, rsMaxKrano.Rows(0)("thpfraddproofdt"))

                    ' The third place-of-birth box also reads fhfatname.
                    loUsrKRADetails.ctxtkra3PlaceofBirth.Text = CStr(GetDBValue(Of String)(rsMaxKrano.Rows(0)("fhfatname")))

                    loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue = rsMaxKrano.Rows(0)("kra3AcHolderTypeFlag").ToString.Trim
                    loUsrKRADetails.lethkraAcHolderTypeFlag.Text = rsMaxKrano.Rows(0)("kra3AcHolderTypeFlag").ToString.Trim

                    loUsrKRADetails.lethAcHolderType.EditValue = rsMaxKrano.Rows(0)("th_AcHolderType").ToString.Trim
                    loUsrKRADetails.lethAcHolderType.Text = rsMaxKrano.Rows(0)("th_AcHolderType").ToString.Trim

                    loUsrKRADetails.lethAcTypeCentralKyc.EditValue = rsMaxKrano.Rows(0)("th_AcTypeCentralKyc").ToString.Trim
                    loUsrKRADetails.lethAcTypeCentralKyc.Text = rsMaxKrano.Rows(0)("th_AcTypeCentralKyc").ToString.Trim

                    loUsrKRADetails.lethFatherSpouseFlag.EditValue = rsMaxKrano.Rows(0)("th_fatherSpouseFlag").ToString.Trim
                    loUsrKRADetails.lethFatherSpouseFlag.Text = rsMaxKrano.Rows(0)("th_fatherSpouseFlag").ToString.Trim

                    loUsrKRADetails.lethFatherSpousePrefix.EditValue = rsMaxKrano.Rows(0)("th_fatherSpousePrefix").ToString.Trim
                    loUsrKRADetails.lethFatherSpousePrefix.Text = rsMaxKrano.Rows(0)("th_fatherSpousePrefix").ToString.Trim

                    loUsrKRADetails.lethCountryofIncorporation.EditValue = rsMaxKrano.Rows(0)("th_regOfIncorpCntry").ToString.Trim
                    loUsrKRADetails.lethCountryofIncorporation.Text = rsMaxKrano.Rows(0)("th_regOfIncorpCntry").ToString.Trim

                    loUsrKRADetails.lethCountryofResidence.EditValue = rsMaxKrano.Rows(0)("th_cntryOfRes").ToString.Trim
                    loUsrKRADetails.lethCountryofResidence.Text = rsMaxKrano.Rows(0)("th_cntryOfRes").ToString.Trim

                    loUsrKRADetails.lethIdentificationType.EditValue = rsMaxKrano.Rows(0)("th_identificationType").ToString.Trim
                    loUsrKRADetails.lethIdentificationType.Text = rsMaxKrano.Rows(0)("th_identificationType").ToString.Trim

                    loUsrKRADetails.ctxtthTaxIdNumber.Text = rsMaxKrano.Rows(0)("th_taxIdNumber").ToString.Trim

                    loUsrKRADetails.lethTINIssuingCountry.EditValue = rsMaxKrano.Rows(0)("th_TINIssuingCountry").ToString.Trim
                    loUsrKRADetails.lethTINIssuingCountry.Text = rsMaxKrano.Rows(0)("th_TINIssuingCountry").ToString.Trim

                    loUsrKRADetails.lethPermanentAddressType.EditValue = rsMaxKrano.Rows(0)("th_fhkrapermanentaddresstype").ToString.Trim
                    loUsrKRADetails.lethPermanentAddressType.Text = rsMaxKrano.Rows(0)("th_fhkrapermanentaddresstype").ToString.Trim

                    loUsrKRADetails.lethCorrAddressType.EditValue = rsMaxKrano.Rows(0)("th_corraddresstype").ToString.Trim
                    loUsrKRADetails.lethCorrAddressType.Text = rsMaxKrano.Rows(0)("th_corraddresstype").ToString.Trim

                    loUsrKRADetails.lethRiskCategory.EditValue = rsMaxKrano.Rows(0)("th_riskCategory").ToString.Trim
                    loUsrKRADetails.lethRiskCategory.Text = rsMaxKrano.Rows(0)("th_riskCategory").ToString.Trim

                    loUsrKRADetails.ctxtthIPVBranch.Text = rsMaxKrano.Rows(0)("th_ipvinitbranch").ToString.Trim
                    loUsrKRADetails.ctxtthIPVEMPCode.Text = rsMaxKrano.Rows(0)("th_ipvinitempcode").ToString.Trim

                    ' The declaration date blanks on null, unlike the gdDefaultNullDate fallback
                    ' used for the other third-holder dates.
                    If IsDBNull(rsMaxKrano.Rows(0)("th_kycDeclarationDate")) Then
                        loUsrKRADetails.ddpthkycDeclarationDate.Text = ""
                    Else
                        loUsrKRADetails.ddpthkycDeclarationDate.DateTime = rsMaxKrano.Rows(0)("th_kycDeclarationDate")
                    End If

                    loUsrKRADetails.ctxtthDeclarationplace.Text = rsMaxKrano.Rows(0)("th_kycDeclarationPlace").ToString.Trim

                    loUsrKRADetails.ctxtthGenmothername.Text = rsMaxKrano.Rows(0)("thgenmothername").ToString.Trim
                    loUsrKRADetails.ctxtckycno3.Text = rsMaxKrano.Rows(0)("THckycidnumber").ToString.Trim
                    loUsrKRADetails.lethckycidproof.EditValue = rsMaxKrano.Rows(0)("thckycidproof").ToString.Trim
                    loUsrKRADetails.lethckycidproof.Text = rsMaxKrano.Rows(0)("thckycidproof").ToString.Trim

                    loUsrKRADetails.ctxtthkraEID.Text = rsMaxKrano.Rows(0)("thEID").ToString.Trim
                    loUsrKRADetails.ctxtldthnameasperPAN.Text = rsMaxKrano.Rows(0)("ldthnameaspanno").ToString.Trim

                    loUsrKRADetails.ctxtthfnameaspan.Text = rsMaxKrano.Rows(0)("thfnameaspan").ToString.Trim
                    loUsrKRADetails.ctxtthmnameaspan.Text = rsMaxKrano.Rows(0)("thmnameaspan").ToString.Trim
                    loUsrKRADetails.ctxtthlnameaspan.Text = rsMaxKrano.Rows(0)("thlnameaspan").ToString.Trim

                    loUsrKRADetails.ctxtThRelId.Text = rsMaxKrano.Rows(0)("threlid").ToString.Trim
                    loUsrKRADetails.ctxtthkravid.Text = rsMaxKrano.Rows(0)("thvid").ToString.Trim
                    loUsrKRADetails.ctxt3rdHolderKrastatus.Text = rsMaxKrano.Rows(0)("thkrastatus").ToString.Trim

                    ' The income date shows gdDefaultNullDate when null.
                    loUsrKRADetails.ddpTHIncomedate.Text = IIf(IsDBNull(rsMaxKrano.Rows(0)("THIncomedate")), gdDefaultNullDate, rsMaxKrano.Rows(0)("THIncomedate"))
                    loUsrKRADetails.lethkraupdatetype.EditValue = rsMaxKrano.Rows(0)("thkraupdatetype").ToString.Trim
                    loUsrKRADetails.lethkraupdatetype.Text = rsMaxKrano.Rows(0)("thkraupdatetype").ToString.Trim
                    ' Only "1" ticks the customer and modified boxes for the third holder.
                    If rsMaxKrano.Rows(0)("thcustflag").ToString.Trim = "1" Then
                        loUsrKRADetails.chkthkracustomer.Checked = True
                    Else
                        loUsrKRADetails.chkthkracustomer.Checked = False
                    End If

                    If rsMaxKrano.Rows(0)("thmodiflag").ToString.Trim = "1" Then
                        loUsrKRADetails.chkthkramodified.Checked = True
                    Else
                        loUsrKRADetails.chkthkramodified.Checked = False
                    End If
                End If
                ' Runs after all three holders are filled, so ChangeModificationStatus sees the
                ' loaded values. The tab is then set to the first-holder page, so the KRA control
                ' opens on that page.
                Call ChangeModificationStatus()
                loUsrKRADetails.tabkradetails.SelectedTabPage = loUsrKRADetails.tbpgfhkradetails
            End If
            ' Clears the shared table reference once the third holder's data has been copied into
            ' controls.
            rsMaxKrano = Nothing

        Catch ex As Exception
            ' Logs through ClientExceptionLog and leaves the method. The director grid and firm
            ' name are not loaded after a failure in any holder read.
            Call ClientExceptionLog(ex)
            Return
        End Try

        'FETCH KRA DIRECTOR

        Try
            ' Director rows are loaded into a local table, not rsMaxKrano, and the whole table is
            ' bound to the grid rather than just one row.
            Dim ldskradirector As DataTable = Nothing
            lsGetSql = ""
            ' The join matches director rows to the KYC row through fhkrano, and the filter
            ' restricts to the current key. Every director of the client is returned, with
            ' kradirectorseqno among the columns.
            lsGetSql = lsGetSql & "select a.fhkraentity, a.fhkrano, a.kradirectorseqno, kraadhar, kradirectorname, kradesignation, kraregaddress, kraregincorpoplace, kradirectortype, flagdirectorpromoter, koradirectordob, kradirectorperm_getctxt, kradirectorcorr_getctxt, kradirectorpfr_getctxt, kraipvflag, kracontactno, kradirectorpan, kraakaname, kradirectorstate from ld_kradirector a, ld_ldkycdetails b where a.fhkrano = b.fhkrano" & vbCrLf
            lsGetSql = lsGetSql & " and b.fhkrano = '" & funSqlText(ccomclno) & "'" & vbCrLf
            ' Same MAIN-only suffix, log and encrypt step for the director query.
            If gsdbtype = "MAIN" Then
                gsRandomNo = CStr(funSecureRnd())
                lsGetSql = lsGetSql & "#" & gsRandomNo
                Logger.WriteLog(LogCategory.Debug, "Sql : " & lsGetSql)
                lsGetSql = CommonCryptoEngine.EncryptSql(lsGetSql, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Encrypted Sql : " & lsGetSql)
            End If
            ldskradirector = clsDBAccess.GetFromTable(lsGetSql, clsModule.oConn, clsModule.oTrans, clsModule.gaDBParams(0), lsapptype, gsdbtype)
            If ldskradirector IsNot Nothing Then
                ' The grid is bound to the table's DefaultView, and mcmaskDINUID and mcDINUID are
                ' cleared, only when director rows exist. With no rows, the grid keeps its earlier
                ' data source and both collections stay as they were.
                If ldskradirector.Rows.Count > 0 Then
                    loUsrKRADetails.grConkradirector.DataSource = ldskradirector.DefaultView
                    mcmaskDINUID.Clear()
                    mcDINUID.Clear()
                End If
            End If
            ' setkragrid and add_director_Condition run whether or not any director rows were
            ' found.
            Call setkragrid("1|3")

            Call add_director_Condition()

            ' The director grid becomes read-only when msKraEditMode is empty. With a non-empty
            ' mode it becomes editable only when the entity text is "6". For any other entity its
            ' editable setting is left as it was.
            If msKraEditMode = "" Then
                loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = False
            Else
                If loUsrKRADetails.ctxtfhkraentity.Text = "6" Then
                    loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = True
                End If
            End If

        Catch ex As Exception
            ' A director-load failure is logged without Return, so the firm-name lookup below
            ' still runs.
            Call ClientExceptionLog(ex)
        End Try

        ' The firm name is loaded only for account types 2 and 4. Or evaluates both comparisons,
        ' which is harmless for plain integer tests.
        If lnAccounttype = 2 Or lnAccounttype = 4 Then
            Try

                Dim ldsfirmname As DataTable = Nothing
                lsGetSql = ""
                ' Looks up the joint firm name in ld_ldfirmlist using the same client key as
                ' ldfirmno, with the quote doubling from funSqlText.
                lsGetSql = lsGetSql & "Select LDFIRMNO,LDJOINTFIRMNAME from ld_ldfirmlist where ldfirmno = '" & funSqlText(ccomclno) & "'"
                ' Same MAIN-only suffix, log and encrypt step for the firm query.
                If gsdbtype = "MAIN" Then
                    gsRandomNo = CStr(funSecureRnd())
                    lsGetSql = lsGetSql & "#" & gsRandomNo
                    Logger.WriteLog(LogCategory.Debug, "Sql : " & lsGetSql)
                    lsGetSql = CommonCryptoEngine.EncryptSql(lsGetSql, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted Sql : " & lsGetSql)
                End If
                ldsfirmname = clsDBAccess.GetFromTable(lsGetSql, clsModule.oConn, clsModule.oTrans, clsModule.gaDBParams(0), lsapptype, gsdbtype)

                ' AndAlso stops before Rows is touched on a Nothing result. With no matching firm,
                ' the firm-name box keeps its previous text.
                If ldsfirmname IsNot Nothing AndAlso ldsfirmname.Rows.Count > 0 Then
                    loUsrGenInfo.ctxtcdslfirmnameforld.Text = ldsfirmname.Rows(0)("LDJOINTFIRMNAME").ToString.Trim
                End If

                ldsfirmname = Nothing

            Catch ex As Exception
                ' Firm-lookup failures are logged. Return then ends the method, which is already
                ' at its last step.
                Call ClientExceptionLog(ex)
                Return
            End Try
        End If

    End Sub

    ''' <summary>
    ''' CStr converts the value to text, and each single quote is doubled so the result can sit
    ''' inside a single-quoted SQL literal. For example, O'Neil becomes O''Neil. No other character
    ''' is changed.
    ''' </summary>
    Private Function funSqlText(ByVal value As Object) As String
        Return CStr(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns a number in [0, 1) built from cryptographic random bytes. ShowKRADetails appends it
    ''' to each MAIN query after a "#".
    ''' </summary>
    Private Function funSecureRnd() As Single
        ' An upper bound of 3 gives four bytes, exactly what BitConverter.ToUInt32 reads.
        Dim lbBytes(3) As Byte
        ' Using disposes the RNGCryptoServiceProvider as soon as the four bytes are filled.
        Using loRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            loRng.GetBytes(lbBytes)
        End Using
        ' Shifting right by 8 keeps the top 24 bits (0 to 16777215), and dividing by 16777216
        ' (2^24) maps them into [0, 1). 24 bits fit exactly in a Single's mantissa. For example,
        ' 2147483648 >> 8 = 8388608, which gives 0.5; 4294967295 gives 16777215/16777216, about
        ' 0.99999994; 0 gives 0. Byte order does not matter because all four bytes are random.
        Return CSng((BitConverter.ToUInt32(lbBytes, 0) >> 8) / 16777216.0)
    End Function
End Class
