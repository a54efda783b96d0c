' Loads the stored KRA records for one client and copies them into the KRA details and
' general-info user controls of the client master form. The sub runs up to five SQL queries in a
' fixed order: the entity or first-holder row from ca_kra, a second-holder row gated on
' KRA_IS1_DOC_STATUS, a third-holder row gated on KRA_IS2_DOC_STATUS, the director grid rows, and,
' for registration types 2 and 4, a firm name. Every query is keyed on the form-level
' mnpcommonclientnumber and goes through DBHelper.GetDataTable. When gsEncryptFlag is 1, each
' query first gets a random comment suffix, is logged, and is then encrypted. The form field lodt
' holds the result for each of the three holder queries in turn, and only row 0 of each result is
' read. Because of Option Compare Text, every string equality test here ignores case, including
' the tests against "OTHERS", "Y", "Other", "Non-PAN" and "NOMINEEAMENDMENT".
Option Compare Text

Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the KRA tabs for whichever client is currently held in mnpcommonclientnumber. It takes
    ''' no arguments and returns nothing, so the caller must set that field and have loUsrKRADetails
    ''' and loUsrGenInfo already built. A failure in the holder section or in the firm-name section
    ''' ends the sub through HandleException. A failure in the director section is reported, and the
    ''' sub then carries on to the firm-name lookup.
    ''' </summary>
    Sub ShowKRADetails()

        Dim i As Integer = 0
        ' One string is reused for all five queries. It is built by appending fragments and is
        ' reset to String.Empty before each later query, so a fragment appended at the wrong point
        ' becomes part of whichever statement is being built at that moment.
        Dim lsQuery As String = String.Empty
        ' The same variable is passed as the message argument to every GetDataTable call in the
        ' sub, so each call receives whatever the previous call left in it.
        Dim loMessage As String = String.Empty

        '-----------------------------------------------------Entity tab--------------------------------
        Try
            ' The entity query starts from an empty lsQuery and adds one group of columns per
            ' line. Every fragment except the last ends with a comma, and the last one carries
            ' FROM and WHERE, so a new column must go before the final fragment with its own
            ' trailing comma, or the statement breaks.
            lsQuery = lsQuery & "SELECT KRA_ENTITYNAME,KRA_ENTITYPAN,KRA_ENTITYTYPE,KRA_ENTITYDOI,KRA_ENTITYSTATUS,"
            lsQuery = lsQuery & "KRA_ENTITYREGNO,KRA_ENTPANVERFLAG,KRA_ENTPANDOVERLG,KRA_ENTPANVERLOG,KRA_ENTPANSTATUS,"
            lsQuery = lsQuery & "KRA_ENTPANHOLDER,KRA_ENTPANCOMM,KRA_ENTITYADDRESS1,KRA_ENTITYADDRESS2,KRA_ENTITYADDRESS3,"
            lsQuery = lsQuery & "KRA_ENTITYADDRESSCITY,KRA_ENTITYADDRESSSTATE,KRA_ENTITYPOSTALCODE,KRA_ENTITYADDRESSCOUNTRY,KRA_ENTITYAMC,"
            lsQuery = lsQuery & "KRA_ENTITYSEBI,KRA_ENTITYAMFI,KRA_ENTITYTRADEM,KRA_ENTITYEMAILID,KRA_ENTITYMAPIN,KRA_ENTREGADDRESS1,"
            lsQuery = lsQuery & "KRA_ENTREGADDRESS2,KRA_ENTREGADDRESS3,KRA_ENTREGADDRESSCITY,KRA_ENTREGADDRESSSTATE,KRA_ENTREGPOSTALCODE,KRA_ENTREGADDRESSCOUNTR,"
            lsQuery = lsQuery & "KRA_ENT_COR_OFF_ADD1,KRA_ENT_COR_OFF_ADD2,KRA_ENT_COR_OFF_ADD3,KRA_ENT_COR_OFF_CITY,KRA_ENT_COR_OFF_STATE,KRA_ENT_COR_OFF_POSTAL,"
            lsQuery = lsQuery & "KRA_ENT_COR_OFF_ADDR_CNTRY,KRA_ENT_DOCUMENTS,CKYC_FLAG,PROCEED_FLAG,ENTITY_EMAIL,ENTITY_EMAIL_VERIFIED,NATURE_OF_BUSS,"
            lsQuery = lsQuery & "SUB_NATURE_BUSS,OTHER_AMC,KRA_ENT_PANNO,KRA_ENT_RESIDENTS,KRA_ENTUNIONIDENT,KRA_ENTREGNO,NAME_CHG_FROM_ENTITY_TO_INDI,"
            lsQuery = lsQuery & "FORM_CUST_ID,CUST_BO_TYPE,CUST_PROF_PROV,BUSSI_PARTNER_CODE,CORR_ADDR_PROOF_ARR,CORR_PROOF_DT_ARR,CKYC_TYPE,"
            lsQuery = lsQuery & "KYC_TYPE,ENT_KYC_DATE_OF_UPDATION,ENT_KYC_CATEGORY_OF_CUST,ENT_PLR_EXPIRY_DATE,ENT_PLR_HOLDING,FPI_EXPIRY_DATE,"
            lsQuery = lsQuery & "FATCA_ENTITY_TYPE,FFI_DIEM,CORR_ADDR_KYC_REQ_ARR,CORR_ADDR_KYC_DATE,NSE_FLAG,NSE_CODE,BSE_FLAG,BSE_CODE,OTHER_FLAG,"
            lsQuery = lsQuery & "OTHER_CODE,AADHAR_NO,REGN_NUMBER,LEI_NUMBER,LEI_PROOF_NO,LEI_VALIDITY_DATE,PORT_CODE,TRUST_TYPE,CLIENT_CODE,MODIFY_FLAG,MUTUAL_FUND_CLIENT,"
            lsQuery = lsQuery & "OFFSHORE_INVESTOR,COUNTRY_OF_INCORP,OTHER_INCM_CURRENCY,APPLICATION_NO,REF_ID_BANK,REF_ID_PAN_KRA,NET_WORTH_SOURCE,KRA_APPLICATIONDATE,"
            lsQuery = lsQuery & "IPVDATE,KRA_ENT_CORR_ADD_VERIF_DATE,EXCH_NSDL_DOP,KRA_NETWORTH_AS_ON,KRA_STATUS,CKYC_NO,KRA_ADD_VERIFICATION_DATE,UPDATE_TYPE,"
            lsQuery = lsQuery & "IPV_FLAG,ACT_HOLDER_TYPE_FLAG,ACT_HOLDER_TYPE,ACT_TYPE_CENTRAL_KYC,Father_Spouse_Name_Entity,Father_Spouse_Name_Prefix_Entity,CKyc_Id_Entity, "
            lsQuery = lsQuery & "KRA_Entity_Type,Country_of_Incorp_Entity,Country_of_Residence_Entity,Identification_Type_Entity,Tax_id_no_Entity, "
            lsQuery = lsQuery & "TIN_Issuing_Country_Entity,Permenant_Add_Type_Entity,Corres_Add_Type_Entity,Risk_Category_Entity,KRA_Entry_date,DOB_Arr,"
            ' The client code is placed between single quotes, and only rows with KRA_STATUS = 'Y'
            ' are returned. Only row 0 is read further down, so if one client has several active
            ' rows, whichever row the database returns first fills the first-holder controls.
            lsQuery = lsQuery & "Data_From,Point_to_delete,Indi_Foll_info,aadhar_arr,CorP_THV_Name_Entity,CorP_THV_Disignation_Entity,IPV_Person_Name,IPV_Designation,IPV_Org,KRA_ENTITY_LEIVALIDITY,KRA_ENTITY_IPVDATE from ca_kra where CLIENT_CODE='" & mnpcommonclientnumber & "' and KRA_STATUS='Y'"

            ' When encryption is on, the plain SQL gets a trailing comment made from Rnd(), which
            ' is a Single in [0,1). The result looks like "... KRA_STATUS='Y' --0.533424". Because
            ' "--" starts a line comment, the suffix changes the statement text but not its
            ' meaning. The suffixed text is written to the QueryDetail log before EncryptSql runs,
            ' so the log holds the readable form. The value is also kept in the global
            ' gsRandomKey, which every later query in this sub overwrites.
            If gsEncryptFlag = 1 Then
                gsRandomKey = CStr(Rnd())
                lsQuery = lsQuery & " --" & gsRandomKey
                Logger.WriteLog(LogCategory.QueryDetail, "Query : " & lsQuery)
                ' This key argument is the same one used by the director and firm-name queries.
                ' The second-holder and third-holder queries pass a different key argument to
                ' EncryptSql.
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<SQL_ENCRYPTION_KEY>")
            End If

            ' gsEncryptFlag is passed along with the text, so the helper is told whether lsQuery
            ' arrives encrypted. The query always goes to gsServerList(0), the first entry in the
            ' server list. The table is stored in the form field lodt, which the second-holder and
            ' third-holder queries overwrite in turn.
            lodt = DBHelper.GetDataTable(lsQuery, gsConnectionString, gsProviderName, gsServerList(0), loMessage, gsEncryptFlag)

            ' A Nothing result and a result with zero rows both fall back to setkradetails in the
            ' Else branches below. The exception is a NOMINEEAMENDMENT process, where nothing is
            ' called and the KRA controls keep whatever they already showed.
            If Not lodt Is Nothing Then

                If lodt.Rows.Count > 0 Then

                    ' Text values below are read from row 0 through ToString().Trim().
                    ' DBNull.ToString() returns an empty string, so a null text column shows as
                    ' blank rather than raising. Date columns are the exception: they are tested
                    ' with IsDBNull before any assignment to DateTime, because assigning DBNull
                    ' there would fail.
                    loUsrKRADetails.ctxtfhkraentity.Text = lodt.Rows(0).Item("KRA_ENTITYTYPE").ToString().Trim()
                    ' The AADHAR_NO column goes through decrypt_data with the tag "AADHAR_NO"
                    ' before it is shown. The second-holder and third-holder blocks repeat the
                    ' same call, so a change to this tag has to be made in all three places.
                    loUsrKRADetails.ctxtfhkraadharno.Text = decrypt_data(lodt.Rows(0).Item("AADHAR_NO").ToString().Trim(), "AADHAR_NO")
                    loUsrKRADetails.ntxtfhkranetworth.Text = lodt.Rows(0).Item("KRA_NETWORTH_AS_ON").ToString().Trim()
                    ' IIf evaluates both branches before it chooses, so ToString() runs even when
                    ' the postal code is DBNull. That call returns an empty string, and IIf then
                    ' picks defval for a null column and the trimmed postal code otherwise.
                    loUsrKRADetails.ctxtfhkraposcode.Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_ENTREGPOSTALCODE")), defval, lodt.Rows(0).Item("KRA_ENTREGPOSTALCODE").ToString().Trim())
                    loUsrKRADetails.ctxtfhkracomstatuscommotherdet.Text = lodt.Rows(0).Item("KRA_ENT_RESIDENTS").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraincorpootherinfo.Text = lodt.Rows(0).Item("Father_Spouse_Name_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraincorpoplace.Text = lodt.Rows(0).Item("CorP_THV_Name_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraregno.Text = lodt.Rows(0).Item("REGN_NUMBER").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraoccupationother.Text = lodt.Rows(0).Item("CorP_THV_Disignation_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraIPVPersonname.Text = lodt.Rows(0).Item("IPV_Person_Name").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraIPVDesignation.Text = lodt.Rows(0).Item("IPV_Designation").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraIPVOrgname.Text = lodt.Rows(0).Item("IPV_Org").ToString().Trim()
                    loUsrKRADetails.ctxtfhkracorrstateother.Text = lodt.Rows(0).Item("KRA_ENT_COR_OFF_STATE").ToString().Trim()
                    loUsrKRADetails.ctxtfhkrapfrstateother.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESSSTATE").ToString().Trim()
                    ' Each lookup editor gets its EditValue first and its Text second. The OTHERS
                    ' tests further down read Text, so the order of these two assignments decides
                    ' which value those tests compare.
                    loUsrKRADetails.lefhkraAnnualIncome.EditValue = lodt.Rows(0).Item("KRA_ENTUNIONIDENT").ToString().Trim()
                    loUsrKRADetails.lefhkraAnnualIncome.Text = lodt.Rows(0).Item("KRA_ENTITY_LEIVALIDITY").ToString().Trim()
                    loUsrKRADetails.lefhkracompanystatus.EditValue = lodt.Rows(0).Item("KRA_ENTITYSTATUS").ToString().Trim()
                    loUsrKRADetails.lefhkracompanystatus.Text = lodt.Rows(0).Item("KRA_ENTITYPAN").ToString().Trim()
                    loUsrKRADetails.lefhkracorraddresscountry.EditValue = lodt.Rows(0).Item("KRA_ENT_COR_OFF_ADDR_CNTRY").ToString().Trim()
                    loUsrKRADetails.lefhkracorraddresscountry.Text = lodt.Rows(0).Item("KRA_ENTITYEMAILID").ToString().Trim()
                    loUsrKRADetails.lefhkracorraddressproof.EditValue = lodt.Rows(0).Item("KRA_ENT_DOCUMENTS").ToString().Trim()
                    loUsrKRADetails.lefhkracorraddressproof.Text = lodt.Rows(0).Item("KRA_ENT_COR_OFF_ADD3").ToString().Trim()
                    ' CORR_ADDR_PROOF_ARR goes through decrypt_data with the IDPROOFOTHERS tag
                    ' only when the address-proof editor's displayed text, just assigned above, is
                    ' OTHERS in any letter case. Any other text, including blank, shows the stored
                    ' column as it is. For example, text "others" decrypts, while "Passport" does
                    ' not.
                    If loUsrKRADetails.lefhkracorraddressproof.Text.Trim() = "OTHERS" Then
                        loUsrKRADetails.ctxtfhkracorrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                    Else
                        loUsrKRADetails.ctxtfhkracorrrefid.Text = lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim()
                    End If
                    ' Only EditValue is assigned for this editor; its Text is not set in this
                    ' block.
                    loUsrKRADetails.lefhkraothernationality.EditValue = lodt.Rows(0).Item("SUB_NATURE_BUSS").ToString().Trim()
                    ' A blank stored correspondence state is resolved from the general-info tab.
                    ' If the general-info correspondence state reads Other, the editor gets value
                    ' NA and text Other. Otherwise a non-institution client gets setkrastate with
                    ' holder type LEGAL. An institution client keeps whatever the state editor
                    ' already held. A non-blank stored state is copied in the Else branch.
                    If lodt.Rows(0).Item("KRA_ENT_COR_OFF_STATE").ToString.Trim = "" Then
                        If loUsrGenInfo.leGencorrestate.Text.Trim = "Other" Then
                            loUsrKRADetails.lefhkracorraddressstate.EditValue = "NA"
                            loUsrKRADetails.lefhkracorraddressstate.Text = "Other"
                        Else
                            If loUsrGenInfo.chkInstitutionClient.Checked = False Then
                                Dim lsholdertype As String = "LEGAL"
                                setkrastate(lsholdertype)
                            End If

                        End If
                    Else
                        loUsrKRADetails.lefhkracorraddressstate.EditValue = lodt.Rows(0).Item("KRA_ENT_COR_OFF_STATE").ToString().Trim()
                        loUsrKRADetails.lefhkracorraddressstate.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESSSTATE").ToString().Trim()
                    End If
                    loUsrKRADetails.lefhkraipvflag.EditValue = lodt.Rows(0).Item("KRA_ENT_PANNO").ToString().Trim()
                    loUsrKRADetails.lefhkraipvflag.Text = lodt.Rows(0).Item("KRA_ENT_PANNO").ToString().Trim()
                    loUsrKRADetails.lefhkradocsubmproof.EditValue = lodt.Rows(0).Item("UPDATE_TYPE").ToString().Trim()
                    loUsrKRADetails.lefhkradocsubmproof.Text = lodt.Rows(0).Item("ENTITY_EMAIL").ToString().Trim()
                    loUsrKRADetails.lefhkraMaritalstatus.EditValue = lodt.Rows(0).Item("ENT_PLR_HOLDING").ToString().Trim()
                    loUsrKRADetails.lefhkraMaritalstatus.Text = lodt.Rows(0).Item("KRA_ENTPANHOLDER").ToString().Trim()
                    ' For a non-institution client whose general-info permanent country is India,
                    ' nationality is forced to value 91 and text INDIAN, whatever the stored row
                    ' holds. Otherwise both parts come from the row. For example, " india " trims
                    ' and upper-cases to INDIA and, with the institution box unchecked, selects
                    ' 91. If the institution box is ticked, the stored values are used even for
                    ' India.
                    If loUsrGenInfo.ctxtGenpermcountry.Text.Trim.ToUpper = "INDIA" And Not loUsrGenInfo.chkInstitutionClient.Checked Then
                        loUsrKRADetails.lefhkranationality.EditValue = "91"
                        loUsrKRADetails.lefhkranationality.Text = "INDIAN"
                    Else
                        loUsrKRADetails.lefhkranationality.EditValue = lodt.Rows(0).Item("FATCA_ENTITY_TYPE").ToString().Trim()
                        loUsrKRADetails.lefhkranationality.Text = lodt.Rows(0).Item("OTHER_CODE").ToString().Trim()
                    End If
                    loUsrKRADetails.lefhkraoccupation.EditValue = lodt.Rows(0).Item("KRA_ENTITYADDRESSSTATE").ToString().Trim()
                    loUsrKRADetails.lefhkraoccupation.Text = lodt.Rows(0).Item("KRA_ENTITYADDRESSCOUNTRY").ToString().Trim()
                    loUsrKRADetails.lefhkrapancategory.EditValue = lodt.Rows(0).Item("KRA_ENTPANVERFLAG").ToString().Trim()
                    loUsrKRADetails.lefhkrapancategory.Text = lodt.Rows(0).Item("KRA_ENTPANVERLOG").ToString().Trim()
                    loUsrKRADetails.lefhkrapanID.EditValue = lodt.Rows(0).Item("KRA_ENTPANCOMM").ToString().Trim()
                    loUsrKRADetails.lefhkrapanID.Text = lodt.Rows(0).Item("KRA_ENTPANCOMM").ToString().Trim()
                    loUsrKRADetails.lefhkraPFRAddproof.EditValue = lodt.Rows(0).Item("KRA_ENT_DOCUMENTS").ToString().Trim()
                    loUsrKRADetails.lefhkraPFRAddproof.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESSCOUNTR").ToString().Trim()
                    ' This applies the same OTHERS rule as the correspondence proof, keyed on the
                    ' permanent-address proof editor's text that was just assigned. Both branches
                    ' read CORR_ADDR_PROOF_ARR.
                    If loUsrKRADetails.lefhkraPFRAddproof.Text.Trim = "OTHERS" Then
                        loUsrKRADetails.ctxtfhkraPFRrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                    Else
                        loUsrKRADetails.ctxtfhkraPFRrefid.Text = lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim()
                    End If
                    loUsrKRADetails.lefhkrapfrcountry.EditValue = lodt.Rows(0).Item("KRA_ENT_COR_OFF_ADDR_CNTRY").ToString().Trim()
                    loUsrKRADetails.lefhkrapfrcountry.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESSCOUNTRY").ToString().Trim()
                    ' A blank stored permanent state triggers setkrastate with holder type PFR,
                    ' but only for non-institution clients. Unlike the correspondence state, there
                    ' is no Other branch here. An institution client with a blank state keeps the
                    ' editor's prior contents.
                    If lodt.Rows(0).Item("KRA_ENTREGADDRESSSTATE").ToString.Trim = "" Then
                        If loUsrGenInfo.chkInstitutionClient.Checked = False Then
                            Dim lsholdertype As String = "PFR"
                            setkrastate(lsholdertype)
                        End If
                    Else
                        loUsrKRADetails.lefhkrapfrstate.EditValue = lodt.Rows(0).Item("KRA_ENTREGADDRESSSTATE").ToString().Trim()
                        loUsrKRADetails.lefhkrapfrstate.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESS3").ToString().Trim()
                    End If
                    loUsrKRADetails.lefhkrapoliticalconn.EditValue = lodt.Rows(0).Item("KRA_ENTITYMAPIN").ToString().Trim()
                    loUsrKRADetails.lefhkrapoliticalconn.Text = lodt.Rows(0).Item("KRA_ENTITYMAPIN").ToString().Trim()
                    loUsrKRADetails.lefhkraresproof.EditValue = lodt.Rows(0).Item("KRA_ENTREGADDRESS2").ToString().Trim()
                    loUsrKRADetails.lefhkraresproof.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESS2").ToString().Trim()
                    loUsrKRADetails.lefhkraresstatus.EditValue = lodt.Rows(0).Item("KRA_ENTREGADDRESSCITY").ToString().Trim()
                    loUsrKRADetails.lefhkraresstatus.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESS1").ToString().Trim()
                    loUsrKRADetails.lefhkrapancopyattached.EditValue = lodt.Rows(0).Item("KRA_ENTITYPOSTALCODE").ToString().Trim()
                    loUsrKRADetails.lefhkrapancopyattached.Text = lodt.Rows(0).Item("KRA_ENTITYPOSTALCODE").ToString().Trim()
                    loUsrKRADetails.lefhkrapanexempted.EditValue = lodt.Rows(0).Item("KRA_ENT_COR_OFF_POSTAL").ToString().Trim()
                    loUsrKRADetails.lefhkrapanexempted.Text = lodt.Rows(0).Item("KRA_ENT_COR_OFF_POSTAL").ToString().Trim()

                    ' GetDBValue(Of String) converts the raw DOB_Arr cell, and CStr makes the text
                    ' that is shown. The second-holder and third-holder blocks use the same call
                    ' for their own boxes.
                    loUsrKRADetails.ctxtkra1PlaceofBirth.Text = CStr(GetDBValue(Of String)(lodt.Rows(0).Item("DOB_Arr")))

                    ' In auto-process mode, the stored application number and dates are ignored.
                    ' The application number is copied from the client code box, and both the
                    ' application date and the IPV date are set to today. Format produces text in
                    ' dd-MMM-yyyy form, which is converted back to a Date when assigned to
                    ' DateTime, so the time part is midnight.
                    If mlAutoProcess Then
                        loUsrKRADetails.ctxtfhkraapplno.Text = ctxtClientCode.Text.Trim
                        loUsrKRADetails.ddpfhkraappldt.DateTime = Format(Today, "dd-MMM-yyyy")
                        loUsrKRADetails.ddpfhkraipvdate.DateTime = Format(Today, "dd-MMM-yyyy")
                    Else
                        ' Outside auto-process mode, the stored application number and dates are
                        ' used. A null date clears the editor through its TextEdit base Text
                        ' instead of going through DateTime, so the box shows empty rather than a
                        ' default date.
                        loUsrKRADetails.ctxtfhkraapplno.Text = lodt.Rows(0).Item("application_no").ToString().Trim()
                        If IsDBNull(lodt.Rows(0).Item("kra_applicationdate")) Then
                            DirectCast(loUsrKRADetails.ddpfhkraappldt, DevExpress.XtraEditors.TextEdit).Text = ""
                        Else
                            loUsrKRADetails.ddpfhkraappldt.DateTime = lodt.Rows(0).Item("kra_applicationdate")
                        End If
                        If IsDBNull(lodt.Rows(0).Item("KRA_ADD_VERIFICATION_DATE")) Then
                            DirectCast(loUsrKRADetails.ddpfhkraipvdate, DevExpress.XtraEditors.TextEdit).Text = ""
                        Else
                            loUsrKRADetails.ddpfhkraipvdate.DateTime = lodt.Rows(0).Item("KRA_ADD_VERIFICATION_DATE")
                        End If
                    End If

                    ' The commencement, net-worth, correspondence-proof and permanent-proof date
                    ' editors all follow the same null-or-date rule. A non-null cell is assigned
                    ' as an Object and converted to Date implicitly. A value that cannot convert
                    ' raises, which sends control to the Catch and skips the rest of the holder
                    ' loading.
                    If IsDBNull(lodt.Rows(0).Item("KRA_ENTITY_IPVDATE")) Then
                        DirectCast(loUsrKRADetails.ddpfhkracommencementdate, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpfhkracommencementdate.DateTime = lodt.Rows(0).Item("KRA_ENTITY_IPVDATE")
                    End If
                    If IsDBNull(lodt.Rows(0).Item("NET_WORTH_SOURCE")) Then
                        DirectCast(loUsrKRADetails.ddpfhkranetworthdt, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpfhkranetworthdt.DateTime = lodt.Rows(0).Item("NET_WORTH_SOURCE")
                    End If
                    If IsDBNull(lodt.Rows(0).Item("CORR_PROOF_DT_ARR")) Then
                        DirectCast(loUsrKRADetails.ddpfhkracorrproofdt, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpfhkracorrproofdt.DateTime = lodt.Rows(0).Item("CORR_PROOF_DT_ARR")
                    End If
                    If IsDBNull(lodt.Rows(0).Item("KRA_ENT_CORR_ADD_VERIF_DATE")) Then
                        DirectCast(loUsrKRADetails.ddpfhkrapfrproofdt, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpfhkrapfrproofdt.DateTime = lodt.Rows(0).Item("KRA_ENT_CORR_ADD_VERIF_DATE")
                    End If
                    loUsrKRADetails.lekraAcHolderTypeFlag.EditValue = lodt.Rows(0).Item("ACT_HOLDER_TYPE_FLAG").ToString().Trim()
                    loUsrKRADetails.lekraAcHolderTypeFlag.Text = lodt.Rows(0).Item("ACT_HOLDER_TYPE_FLAG").ToString().Trim()
                    loUsrKRADetails.leAcHolderType.EditValue = lodt.Rows(0).Item("ACT_HOLDER_TYPE").ToString().Trim()
                    loUsrKRADetails.leAcHolderType.Text = lodt.Rows(0).Item("MODIFY_FLAG").ToString().Trim()

                    loUsrKRADetails.leAcTypeCentralKyc.EditValue = lodt.Rows(0).Item("NSE_FLAG").ToString().Trim()
                    loUsrKRADetails.leAcTypeCentralKyc.Text = lodt.Rows(0).Item("FORM_CUST_ID").ToString().Trim()

                    ' These four assignments write to the general-info control, not the KRA tab.
                    ' The father/spouse flag editor and the prefix editor both take their value
                    ' and text from Father_Spouse_Name_Prefix_Entity.
                    loUsrGenInfo.leFatherSpouseFlag.EditValue = lodt.Rows(0).Item("Father_Spouse_Name_Prefix_Entity").ToString().Trim()
                    loUsrGenInfo.leFatherSpouseFlag.Text = lodt.Rows(0).Item("Father_Spouse_Name_Prefix_Entity").ToString().Trim()
                    loUsrGenInfo.leFatherSpousePrefix.EditValue = lodt.Rows(0).Item("Father_Spouse_Name_Prefix_Entity").ToString().Trim()
                    loUsrGenInfo.leFatherSpousePrefix.Text = lodt.Rows(0).Item("Father_Spouse_Name_Prefix_Entity").ToString().Trim()

                    ' From here down to the tax-id box, each lookup editor takes the same column
                    ' for EditValue and Text, so its value and its displayed text start out equal.
                    loUsrKRADetails.leCountryofIncorporation.EditValue = lodt.Rows(0).Item("Country_of_Incorp_Entity").ToString().Trim()
                    loUsrKRADetails.leCountryofIncorporation.Text = lodt.Rows(0).Item("Country_of_Incorp_Entity").ToString().Trim()

                    loUsrKRADetails.leCountryofResidence.EditValue = lodt.Rows(0).Item("Country_of_Residence_Entity").ToString().Trim()
                    loUsrKRADetails.leCountryofResidence.Text = lodt.Rows(0).Item("Country_of_Residence_Entity").ToString().Trim()

                    loUsrKRADetails.leIdentificationType.EditValue = lodt.Rows(0).Item("Identification_Type_Entity").ToString().Trim()
                    loUsrKRADetails.leIdentificationType.Text = lodt.Rows(0).Item("Identification_Type_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtTaxIdNumber.Text = lodt.Rows(0).Item("Tax_id_no_Entity").ToString().Trim()

                    loUsrKRADetails.leTINIssuingCountry.EditValue = lodt.Rows(0).Item("TIN_Issuing_Country_Entity").ToString().Trim()
                    loUsrKRADetails.leTINIssuingCountry.Text = lodt.Rows(0).Item("TIN_Issuing_Country_Entity").ToString().Trim()

                    loUsrKRADetails.lePermanentAddressType.EditValue = lodt.Rows(0).Item("Permenant_Add_Type_Entity").ToString().Trim()
                    loUsrKRADetails.lePermanentAddressType.Text = lodt.Rows(0).Item("Permenant_Add_Type_Entity").ToString().Trim()

                    loUsrKRADetails.leCorrAddressType.EditValue = lodt.Rows(0).Item("Corres_Add_Type_Entity").ToString().Trim()
                    loUsrKRADetails.leCorrAddressType.Text = lodt.Rows(0).Item("Corres_Add_Type_Entity").ToString().Trim()

                    loUsrKRADetails.leRiskCategory.EditValue = lodt.Rows(0).Item("Risk_Category_Entity").ToString().Trim()
                    loUsrKRADetails.leRiskCategory.Text = lodt.Rows(0).Item("Risk_Category_Entity").ToString().Trim()

                    loUsrKRADetails.ctxtIPVBranch.Text = lodt.Rows(0).Item("IPV_Branch_Code").ToString().Trim()
                    loUsrKRADetails.ctxtIPVEMPCode.Text = lodt.Rows(0).Item("IPV_EMPlyc_Code").ToString().Trim()

                    ' The declaration date uses the same rule as the other first-holder dates:
                    ' blank on null, otherwise the stored date.
                    If IsDBNull(lodt.Rows(0).Item("KRA_ENT_kyc_DecDate")) Then
                        DirectCast(loUsrKRADetails.ddpkycDeclarationDate, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpkycDeclarationDate.DateTime = lodt.Rows(0).Item("KRA_ENT_kyc_DecDate")
                    End If
                    loUsrKRADetails.ctxtDeclarationplace.Text = lodt.Rows(0).Item("KRA_ENT_kyc_DecPlace").ToString().Trim()
                    ' The unmasked Father_Mother_Addhar_Vid is kept in the AccessibleDescription
                    ' of the editor's Properties. The box itself shows the MaskData output under
                    ' the AADHAR_NO rule. Code that needs the full value must therefore read
                    ' AccessibleDescription, not Text.
                    DirectCast(loUsrKRADetails.ctxtckycno1.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = lodt.Rows(0).Item("Father_Mother_Addhar_Vid").ToString().Trim()
                    loUsrKRADetails.ctxtckycno1.Text = MaskData("AADHAR_NO", lodt.Rows(0).Item("Father_Mother_Addhar_Vid").ToString().Trim())
                    loUsrKRADetails.lefhckycidproof.EditValue = lodt.Rows(0).Item("CKyc_Id_Document_Entity").ToString().Trim()
                    loUsrKRADetails.lefhckycidproof.Text = lodt.Rows(0).Item("CKyc_Id_Document_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtfhkraEID.Text = lodt.Rows(0).Item("KRA_ENTRESIDENCE").ToString().Trim()
                    loUsrKRADetails.lefhkragender.EditValue = lodt.Rows(0).Item("KRA_ENTI_GENDER").ToString().Trim()
                    loUsrKRADetails.lefhkragender.Text = lodt.Rows(0).Item("KRA_ENTI_GENDER").ToString().Trim()
                    loUsrKRADetails.lefhkraAppType.EditValue = lodt.Rows(0).Item("KRA_ENTI_APPTYPE").ToString().Trim()
                    loUsrKRADetails.lefhkraAppType.Text = lodt.Rows(0).Item("KRA_ENTI_APPTY_DESC").ToString().Trim()
                    loUsrKRADetails.ctxtldnameasperPAN.Text = lodt.Rows(0).Item("KRA_ENTTOWN").ToString().Trim()
                    loUsrKRADetails.ctxtfhfnameaspan.Text = lodt.Rows(0).Item("KRA_ENTSTATE").ToString().Trim()
                    loUsrKRADetails.ctxtfhmnameaspan.Text = lodt.Rows(0).Item("KRA_ENTCOUNTRY").ToString().Trim()
                    loUsrKRADetails.ctxtfhlnameaspan.Text = lodt.Rows(0).Item("KRA_ENTFAX").ToString().Trim()
                    loUsrKRADetails.ctxtfhRelId.Text = lodt.Rows(0).Item("KRA_ENTRESILLEGALPROOF").ToString().Trim()
                    loUsrKRADetails.ctxtfhkravid.Text = lodt.Rows(0).Item("KRA_ENTI_VER_ID").ToString().Trim()
                    loUsrKRADetails.ctxt1StHolderKrastatus.Text = lodt.Rows(0).Item("KRA_ENTI_VER_STATUS").ToString().Trim()
                    ' The income-date editor follows the blank-on-null rule, unlike the matching
                    ' second-holder and third-holder editors, which show a fixed fallback text.
                    If IsDBNull(lodt.Rows(0).Item("KRA_ENTI_UPDATEDATE")) Then
                        DirectCast(loUsrKRADetails.ddpFHIncomedate, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpFHIncomedate.DateTime = lodt.Rows(0).Item("KRA_ENTI_UPDATEDATE")
                    End If
                    loUsrKRADetails.lefhkraupdatetype.EditValue = lodt.Rows(0).Item("KRA_ENTI_UPDATERES").ToString().Trim()
                    loUsrKRADetails.lefhkraupdatetype.Text = lodt.Rows(0).Item("KRA_ENTI_VER_STAT_DESC").ToString().Trim()
                    ' Each of the two check boxes is ticked only when its column reads Y after
                    ' trimming, in any letter case. N, blank or DBNull all leave it unticked.
                    If lodt.Rows(0).Item("KRA_ENTI_UPDATE").ToString().Trim() = "Y" Then
                        loUsrKRADetails.chkfhkracustomer.Checked = True
                    Else
                        loUsrKRADetails.chkfhkracustomer.Checked = False
                    End If
                    If lodt.Rows(0).Item("KRA_ENTIMODDATE").ToString().Trim() = "Y" Then
                        loUsrKRADetails.chkfhkramodified.Checked = True
                    Else
                        loUsrKRADetails.chkfhkramodified.Checked = False
                    End If
                Else
                    ' A result with zero rows takes the same fallback as a Nothing result. In
                    ' nominee amendment, setkradetails is skipped, so the existing control values
                    ' stay.
                    If gaProcessInfo(16) <> "NOMINEEAMENDMENT" Then setkradetails()
                End If
            Else
                If gaProcessInfo(16) <> "NOMINEEAMENDMENT" Then setkradetails()
            End If

            ' The second-holder query uses the same table and client filter and adds
            ' KRA_IS1_DOC_STATUS = 'Y'. There is no Else branch, so for a client without such a
            ' row the sh-prefixed controls keep their earlier contents and setkradetails is not
            ' called.
            lsQuery = String.Empty
            lsQuery = lsQuery & "SELECT kra_adhardtl,kra_net_worth,KRA_IS1_FATHER,KRA_IS1_OCC_OTHER,KRA_IS1_OFFTEL,KRA_IS1_STDNO,"
            lsQuery = lsQuery & "KRA_IS1_STD_OFFICE,KRA_IS1_FAX,KRA_IS1_IPV_PER_NAME,KRA_IS1_IPV_DESG,KRA_IS1_IPV_DEPT,"
            lsQuery = lsQuery & "KRA_IS1_CORR_STATE,KRA_IS1_PFR_STATE,ANNUAL_INCOME_RANGE,KRA_IS1_CORR_CNTRY,KRA_IS1_CORR_DOC,"
            lsQuery = lsQuery & "KRA_IS1_RESIDENT,KRA_IS1_IPV_FLAG_YN,KRA_IS1_DOC_SUBMIT,KRA_IS1_MARI_STAT,KRA_IS1_NATIONALITY,"
            lsQuery = lsQuery & "KRA_IS1_OCCUP,KRA_IS1_PAN_PERCODE,KRA_IS1_PAN_PERID_KYC,KRA_IS1_PFR_CNTRY,KRA_IS1_PFR_REQD,"
            lsQuery = lsQuery & "KRA_IS1_POLI_CONN,KRA_IS1_RES_PROOF,KRA_IS1_RES_STATUS,KRA_IS1_ANC,KRA_IS1_ANE,KRA_IS1_GENDER,"
            lsQuery = lsQuery & "KRA_IS1_OTHER_NATIONALITY,KRA_IS1_IPV_DATE,KRA_IS1_KRA_CORR_PROOF_DATE,KRA_IS1_KRA_PFR_PROOF_DATE,"
            lsQuery = lsQuery & "AC_HOLD_TYPE_FLAG_ARR,AC_HOLD_TYPE_ARR,AC_TYPE_CENTRAL_KYC_ARR,FATHER_SPOUSE_FLAG_ARR,"
            lsQuery = lsQuery & "FATHER_SPOUSE_PREFIX_ARR,CNTRY_INCORP_ARR,CNTRY_RESI_ARR,IDTYP_KYCFLAG_ARR,TAXID_NO_ARR,"
            lsQuery = lsQuery & "TIN_NOT_AVAL_RESION_ARR,PERM_ADDR_TYPE_ARR,CORR_ADDR_TYPE_ARR,RISK_CATEG_ARR,IPVBRANCH_ARR,"
            lsQuery = lsQuery & "EMP_CODE_ARR,KYC_DECLARATION_DT_ARR,APPLICATION_NO,KRA_KYC_AGENCY_ARR,CKYC_NO,FATHER_MOTHER_ADDHAR_VID,"
            lsQuery = lsQuery & "kra_add_1_ack_name,kra_add_1_pan_no,kra_add_2_ack_name,kra_add_2_pan_no,KRA_IS1_FIRST_NAME,KRA_IS1_MID_NAME,"
            lsQuery = lsQuery & "Last_name,REL_to_PAN_arr,IS1_KRA_VERIFI_ID,KRA_IS1_KRA_VERIFI_STATUS,KRA_IS1_KRA_RECORD_UPDATED_DATE,"
            lsQuery = lsQuery & "KRA_IS1_KRA_RECORD_UPDATED_REASON,KRA_IS1_KRA_CUSTOMER_UPDATE,KRA_IS1_KRA_MODIFY_FNT,AADHAR_NO,KRA_NETWORTH_AS_ON,REGN_NUMBER,CorP_THV_Disignation_Entity FROM CA_KRA WHERE "
            lsQuery = lsQuery & "CLIENT_CODE='" & mnpcommonclientnumber & "' and KRA_STATUS='Y' and KRA_IS1_DOC_STATUS = 'Y'  "

            If gsEncryptFlag = 1 Then
                gsRandomKey = CStr(Rnd())
                lsQuery = lsQuery & " --" & gsRandomKey
                Logger.WriteLog(LogCategory.QueryDetail, "Query : " & lsQuery)
                ' This query and the third-holder query pass a different key argument to
                ' EncryptSql from the one used by the entity, director and firm-name queries.
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<SQL_ENCRYPTION_KEY_2>")
            End If

            ' The result replaces the entity table in lodt, so the entity row cannot be read after
            ' this point.
            lodt = DBHelper.GetDataTable(lsQuery, gsConnectionString, gsProviderName, gsServerList(0), loMessage, gsEncryptFlag)
            If Not lodt Is Nothing Then
                If lodt.Rows.Count > 0 Then

                    ' Row 0 of the second-holder result fills the sh-prefixed controls. The block
                    ' follows the first-holder block's order and uses IS1 columns where they
                    ' exist.
                    loUsrKRADetails.ctxtshkraadharno.Text = decrypt_data(lodt.Rows(0).Item("AADHAR_NO").ToString().Trim(), "AADHAR_NO")
                    loUsrKRADetails.ntxtshkranetworth.Text = lodt.Rows(0).Item("KRA_NETWORTH_AS_ON").ToString().Trim()
                    loUsrKRADetails.ctxtshkraregno.Text = lodt.Rows(0).Item("REGN_NUMBER").ToString().Trim()
                    loUsrKRADetails.ctxtshkraotheroccup.Text = lodt.Rows(0).Item("CorP_THV_Disignation_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtshkrafathername.Text = lodt.Rows(0).Item("KRA_IS1_FATHER").ToString().Trim()
                    ' A phone-style number stored as 0 is shown blank. For example, "0" becomes
                    ' empty, while "22" shows as 22. Only an exact "0" after trimming is blanked,
                    ' so "00" or "0 0" still shows.
                    loUsrKRADetails.ctxtshkraisdno.Text = IIf(lodt.Rows(0).Item("KRA_IS1_OFFTEL").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS1_OFFTEL").ToString().Trim())
                    loUsrKRADetails.ctxtshkrastdno.Text = IIf(lodt.Rows(0).Item("KRA_IS1_STDNO").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS1_STDNO").ToString().Trim())
                    loUsrKRADetails.ctxtshkraresno.Text = IIf(lodt.Rows(0).Item("KRA_IS1_STD_OFFICE").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS1_STD_OFFICE").ToString().Trim())
                    loUsrKRADetails.ctxtshkramobile.Text = IIf(lodt.Rows(0).Item("KRA_IS1_FAX").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS1_FAX").ToString().Trim())
                    loUsrKRADetails.ctxtshkraofficeno.Text = IIf(lodt.Rows(0).Item("KRA_IS1_FAX").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS1_FAX").ToString().Trim())
                    loUsrKRADetails.ctxtshkrafax.Text = IIf(lodt.Rows(0).Item("KRA_IS1_FAX").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS1_FAX").ToString().Trim())
                    loUsrKRADetails.ctxtshkraIPVPersonname.Text = lodt.Rows(0).Item("IPV_Person_Name").ToString().Trim()
                    loUsrKRADetails.ctxtshkraIPVDesignation.Text = lodt.Rows(0).Item("IPV_Designation").ToString().Trim()
                    loUsrKRADetails.ctxtshkraIPVOrgname.Text = lodt.Rows(0).Item("IPV_Org").ToString().Trim()
                    loUsrKRADetails.ctxtshkracorrstateother.Text = lodt.Rows(0).Item("KRA_ENT_COR_OFF_STATE").ToString().Trim()
                    loUsrKRADetails.ctxtshkrapfrstateother.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESSSTATE").ToString().Trim()
                    loUsrKRADetails.leshkraannualincome.EditValue = lodt.Rows(0).Item("ANNUAL_INCOME_RANGE").ToString().Trim()
                    loUsrKRADetails.leshkraannualincome.Text = lodt.Rows(0).Item("ANNUAL_INCOME_RANGE").ToString().Trim()
                    loUsrKRADetails.leshkracorrcountry.EditValue = lodt.Rows(0).Item("KRA_IS1_CORR_CNTRY").ToString().Trim()
                    loUsrKRADetails.leshkracorrcountry.Text = lodt.Rows(0).Item("KRA_IS1_CORR_CNTRY").ToString().Trim()
                    loUsrKRADetails.leshkracorraddproof.EditValue = lodt.Rows(0).Item("KRA_IS1_CORR_DOC").ToString().Trim()
                    loUsrKRADetails.leshkracorraddproof.Text = lodt.Rows(0).Item("KRA_IS1_CORR_DOC").ToString().Trim()
                    ' This is the same OTHERS rule as for the first holder, keyed on the text just
                    ' set from KRA_IS1_CORR_DOC. Both branches read CORR_ADDR_PROOF_ARR.
                    If loUsrKRADetails.leshkracorraddproof.Text.Trim = "OTHERS" Then
                        loUsrKRADetails.ctxtshkracorrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                    Else
                        loUsrKRADetails.ctxtshkracorrrefid.Text = lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim()
                    End If
                    ' In a nominee amendment, the test is repeated against EditValue instead of
                    ' Text. The reference id is therefore decrypted when either of the two reads
                    ' OTHERS.
                    If gaProcessInfo(16) = "NOMINEEAMENDMENT" Then
                        If loUsrKRADetails.leshkracorraddproof.EditValue.ToString().Trim() = "OTHERS" Then
                            loUsrKRADetails.ctxtshkracorrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                        End If
                    End If
                    loUsrKRADetails.leshkracorrstate.EditValue = lodt.Rows(0).Item("KRA_IS1_CORR_STATE").ToString().Trim()
                    loUsrKRADetails.leshkracorrstate.Text = lodt.Rows(0).Item("KRA_IS1_CORR_STATE").ToString().Trim()
                    loUsrKRADetails.leshkraipvflag.EditValue = lodt.Rows(0).Item("KRA_IS1_IPV_FLAG_YN").ToString().Trim()
                    loUsrKRADetails.leshkraipvflag.Text = lodt.Rows(0).Item("KRA_IS1_IPV_FLAG_YN").ToString().Trim()
                    loUsrKRADetails.leshkradocsubproof.EditValue = lodt.Rows(0).Item("KRA_IS1_DOC_SUBMIT").ToString().Trim()
                    loUsrKRADetails.leshkradocsubproof.Text = lodt.Rows(0).Item("KRA_IS1_DOC_SUBMIT").ToString().Trim()
                    loUsrKRADetails.leshkramaritalstatus.EditValue = lodt.Rows(0).Item("KRA_IS1_MARI_STAT").ToString().Trim()
                    loUsrKRADetails.leshkramaritalstatus.Text = lodt.Rows(0).Item("KRA_IS1_MARI_STAT").ToString().Trim()
                    loUsrKRADetails.leshkranationality.EditValue = lodt.Rows(0).Item("KRA_IS1_NATIONALITY").ToString().Trim()
                    loUsrKRADetails.leshkranationality.Text = lodt.Rows(0).Item("KRA_IS1_NATIONALITY").ToString().Trim()
                    loUsrKRADetails.leshkraoccupation.EditValue = lodt.Rows(0).Item("KRA_IS1_OCCUP").ToString().Trim()
                    loUsrKRADetails.leshkraoccupation.Text = lodt.Rows(0).Item("KRA_IS1_OCCUP").ToString().Trim()
                    loUsrKRADetails.leshkrapanexmpcatg.EditValue = lodt.Rows(0).Item("KRA_IS1_PAN_PERCODE").ToString().Trim()
                    loUsrKRADetails.leshkrapanexmpcatg.Text = lodt.Rows(0).Item("KRA_IS1_PAN_PERCODE").ToString().Trim()
                    loUsrKRADetails.leshkrapanid.EditValue = lodt.Rows(0).Item("KRA_IS1_PAN_PERID_KYC").ToString().Trim()
                    loUsrKRADetails.leshkrapanid.Text = lodt.Rows(0).Item("KRA_IS1_PAN_PERID_KYC").ToString().Trim()
                    loUsrKRADetails.leshkrapfraddproof.EditValue = lodt.Rows(0).Item("KRA_IS1_PFR_REQD").ToString().Trim()
                    loUsrKRADetails.leshkrapfraddproof.Text = lodt.Rows(0).Item("KRA_IS1_PFR_REQD").ToString().Trim()
                    ' The permanent-address proof uses the same OTHERS rule, keyed on text from
                    ' KRA_IS1_PFR_REQD.
                    If loUsrKRADetails.leshkrapfraddproof.Text.Trim = "OTHERS" Then
                        loUsrKRADetails.ctxtshkrapfrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                    Else
                        loUsrKRADetails.ctxtshkrapfrrefid.Text = lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim()
                    End If
                    ' In a nominee amendment, the permanent-proof reference is also decrypted when
                    ' EditValue reads OTHERS, even if Text did not.
                    If gaProcessInfo(16) = "NOMINEEAMENDMENT" Then
                        If loUsrKRADetails.leshkrapfraddproof.EditValue.ToString().Trim() = "OTHERS" Then
                            loUsrKRADetails.ctxtshkrapfrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                        End If
                    End If
                    loUsrKRADetails.leshkrapfrcountry.EditValue = lodt.Rows(0).Item("KRA_IS1_PFR_CNTRY").ToString().Trim()
                    loUsrKRADetails.leshkrapfrcountry.Text = lodt.Rows(0).Item("KRA_IS1_PFR_CNTRY").ToString().Trim()
                    loUsrKRADetails.leshkrapfrstate.EditValue = lodt.Rows(0).Item("KRA_IS1_PFR_STATE").ToString().Trim()
                    loUsrKRADetails.leshkrapfrstate.Text = lodt.Rows(0).Item("KRA_IS1_PFR_STATE").ToString().Trim()
                    loUsrKRADetails.leshkrapoliticalconn.EditValue = lodt.Rows(0).Item("KRA_IS1_POLI_CONN").ToString().Trim()
                    loUsrKRADetails.leshkrapoliticalconn.Text = lodt.Rows(0).Item("KRA_IS1_POLI_CONN").ToString().Trim()
                    loUsrKRADetails.leshkraresproof.EditValue = lodt.Rows(0).Item("KRA_IS1_RES_PROOF").ToString().Trim()
                    loUsrKRADetails.leshkraresproof.Text = lodt.Rows(0).Item("KRA_IS1_RES_PROOF").ToString().Trim()
                    loUsrKRADetails.leshkraresstatus.EditValue = lodt.Rows(0).Item("KRA_IS1_RES_STATUS").ToString().Trim()
                    loUsrKRADetails.leshkraresstatus.Text = lodt.Rows(0).Item("KRA_IS1_RES_STATUS").ToString().Trim()
                    loUsrKRADetails.leshkrapanattached.EditValue = lodt.Rows(0).Item("KRA_IS1_ANC").ToString().Trim()
                    loUsrKRADetails.leshkrapanattached.Text = lodt.Rows(0).Item("KRA_IS1_ANC").ToString().Trim()
                    loUsrKRADetails.leshkrapanexemp.EditValue = lodt.Rows(0).Item("KRA_IS1_ANE").ToString().Trim()
                    loUsrKRADetails.leshkrapanexemp.Text = lodt.Rows(0).Item("KRA_IS1_ANE").ToString().Trim()
                    loUsrKRADetails.leshkragender.EditValue = lodt.Rows(0).Item("KRA_IS1_GENDER").ToString().Trim()
                    loUsrKRADetails.leshkragender.Text = lodt.Rows(0).Item("KRA_IS1_GENDER").ToString().Trim()
                    ' As for the first holder, only EditValue is assigned for the
                    ' other-nationality editor, and it comes from SUB_NATURE_BUSS.
                    loUsrKRADetails.leshkraothernationality.EditValue = lodt.Rows(0).Item("SUB_NATURE_BUSS").ToString().Trim()

                    ' Unlike the first holder, a null date here shows the literal text 01-Jan-1900
                    ' instead of blank. A non-null date reaches Text through IIf's Object result
                    ' and becomes text by the default conversion. The four second-holder proof and
                    ' IPV dates and the record-updated date follow this rule, but the declaration
                    ' date below does not.
                    DirectCast(loUsrKRADetails.ddpshkraipvdate, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS1_IPV_DATE")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS1_IPV_DATE"))
                    DirectCast(loUsrKRADetails.ddpshkranetworthdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS1_NETWORTH_DT")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS1_NETWORTH_DT"))
                    DirectCast(loUsrKRADetails.ddpshkracorraddproofdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS1_KRA_CORR_PROOF_DATE")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS1_KRA_CORR_PROOF_DATE"))
                    DirectCast(loUsrKRADetails.ddpshkrapfraddproofdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("kra_is1_kra_pfr_proof_date")), "01-Jan-1900", lodt.Rows(0).Item("kra_is1_kra_pfr_proof_date"))
                    loUsrKRADetails.ctxtkra2PlaceofBirth.Text = CStr(GetDBValue(Of String)(lodt.Rows(0).Item("DOB_Arr")))

                    loUsrKRADetails.leshkraAcHolderTypeFlag.EditValue = lodt.Rows(0).Item("AC_HOLD_TYPE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.leshkraAcHolderTypeFlag.Text = lodt.Rows(0).Item("AC_HOLD_TYPE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.leshAcHolderType.EditValue = lodt.Rows(0).Item("AC_HOLD_TYPE_ARR").ToString().Trim()
                    loUsrKRADetails.leshAcHolderType.Text = lodt.Rows(0).Item("AC_HOLD_TYPE_ARR").ToString().Trim()

                    loUsrKRADetails.leshAcTypeCentralKyc.EditValue = lodt.Rows(0).Item("AC_TYPE_CENTRAL_KYC_ARR").ToString().Trim()
                    loUsrKRADetails.leshAcTypeCentralKyc.Text = lodt.Rows(0).Item("AC_TYPE_CENTRAL_KYC_ARR").ToString().Trim()

                    loUsrKRADetails.leshFatherSpouseFlag.EditValue = lodt.Rows(0).Item("FATHER_SPOUSE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.leshFatherSpouseFlag.Text = lodt.Rows(0).Item("FATHER_SPOUSE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.leshFatherSpousePrefix.EditValue = lodt.Rows(0).Item("FATHER_SPOUSE_PREFIX_ARR").ToString().Trim()
                    loUsrKRADetails.leshFatherSpousePrefix.Text = lodt.Rows(0).Item("FATHER_SPOUSE_PREFIX_ARR").ToString().Trim()

                    loUsrKRADetails.leshCountryofIncorporation.EditValue = lodt.Rows(0).Item("CNTRY_INCORP_ARR").ToString().Trim()
                    loUsrKRADetails.leshCountryofIncorporation.Text = lodt.Rows(0).Item("CNTRY_INCORP_ARR").ToString().Trim()

                    loUsrKRADetails.leshCountryofResidence.EditValue = lodt.Rows(0).Item("CNTRY_RESI_ARR").ToString().Trim()
                    loUsrKRADetails.leshCountryofResidence.Text = lodt.Rows(0).Item("CNTRY_RESI_ARR").ToString().Trim()

                    loUsrKRADetails.leshIdentificationType.EditValue = lodt.Rows(0).Item("IDTYP_KYCFLAG_ARR").ToString().Trim()
                    loUsrKRADetails.leshIdentificationType.Text = lodt.Rows(0).Item("IDTYP_KYCFLAG_ARR").ToString().Trim()
                    loUsrKRADetails.ctxtshTaxIdNumber.Text = lodt.Rows(0).Item("TAXID_NO_ARR").ToString().Trim()

                    loUsrKRADetails.leshTINIssuingCountry.EditValue = lodt.Rows(0).Item("TIN_NOT_AVAL_RESION_ARR").ToString().Trim()
                    loUsrKRADetails.leshTINIssuingCountry.Text = lodt.Rows(0).Item("TIN_NOT_AVAL_RESION_ARR").ToString().Trim()

                    loUsrKRADetails.leshPermanentAddressType.EditValue = lodt.Rows(0).Item("PERM_ADDR_TYPE_ARR").ToString().Trim()
                    loUsrKRADetails.leshPermanentAddressType.Text = lodt.Rows(0).Item("PERM_ADDR_TYPE_ARR").ToString().Trim()

                    loUsrKRADetails.leshCorrAddressType.EditValue = lodt.Rows(0).Item("CORR_ADDR_TYPE_ARR").ToString().Trim()
                    loUsrKRADetails.leshCorrAddressType.Text = lodt.Rows(0).Item("CORR_ADDR_TYPE_ARR").ToString().Trim()

                    loUsrKRADetails.leshRiskCategory.EditValue = lodt.Rows(0).Item("RISK_CATEG_ARR").ToString().Trim()
                    loUsrKRADetails.leshRiskCategory.Text = lodt.Rows(0).Item("RISK_CATEG_ARR").ToString().Trim()

                    loUsrKRADetails.ctxtshIPVBranch.Text = lodt.Rows(0).Item("IPVBRANCH_ARR").ToString().Trim()
                    loUsrKRADetails.ctxtshIPVEMPCode.Text = lodt.Rows(0).Item("EMP_CODE_ARR").ToString().Trim()

                    ' The declaration date follows the blank-on-null rule, assigning DateTime only
                    ' when a value exists.
                    If IsDBNull(lodt.Rows(0).Item("KYC_DECLARATION_DT_ARR")) Then
                        DirectCast(loUsrKRADetails.ddpshkycDeclarationDate, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpshkycDeclarationDate.DateTime = lodt.Rows(0).Item("KYC_DECLARATION_DT_ARR")
                    End If

                    loUsrKRADetails.ctxtshDeclarationplace.Text = lodt.Rows(0).Item("KRA_KYC_AGENCY_ARR").ToString().Trim()
                    loUsrKRADetails.ctxtshGenmothername.Text = lodt.Rows(0).Item("FATHER_MOTHER_ADDHAR_VID").ToString().Trim()

                    loUsrKRADetails.leshckycidproof.EditValue = lodt.Rows(0).Item("CKyc_Id_Document_Entity").ToString().Trim()
                    ' As for the first holder, the raw Father_Mother_Addhar_Vid goes to
                    ' AccessibleDescription and the masked form goes to Text.
                    DirectCast(loUsrKRADetails.ctxtckycno2.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = lodt.Rows(0).Item("Father_Mother_Addhar_Vid").ToString().Trim()
                    loUsrKRADetails.ctxtckycno2.Text = MaskData("AADHAR_NO", lodt.Rows(0).Item("Father_Mother_Addhar_Vid").ToString().Trim())
                    loUsrKRADetails.leshckycidproof.Text = lodt.Rows(0).Item("CKyc_Id_Document_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtshkraEID.Text = lodt.Rows(0).Item("KRA_ENTRESIDENCE").ToString().Trim()

                    loUsrKRADetails.ctxtldshnameasperPAN.Text = lodt.Rows(0).Item("KRA_ENTTOWN").ToString().Trim()
                    loUsrKRADetails.ctxtshfnameaspan.Text = lodt.Rows(0).Item("KRA_ENTSTATE").ToString().Trim()
                    loUsrKRADetails.ctxtshmnameaspan.Text = lodt.Rows(0).Item("KRA_ENTCOUNTRY").ToString().Trim()
                    loUsrKRADetails.ctxtshlnameaspan.Text = lodt.Rows(0).Item("KRA_ENTFAX").ToString().Trim()
                    loUsrKRADetails.ctxtShRelId.Text = lodt.Rows(0).Item("KRA_ENTRESILLEGALPROOF").ToString().Trim()
                    loUsrKRADetails.ctxtshkravid.Text = lodt.Rows(0).Item("KRA_ENTI_VER_ID").ToString().Trim()
                    loUsrKRADetails.ctxt2ndHolderKrastatus.Text = lodt.Rows(0).Item("KRA_ENTI_VER_STATUS").ToString().Trim()
                    DirectCast(loUsrKRADetails.ddpSHIncomedate, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS1_KRA_RECORD_UPDATED_DATE")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS1_KRA_RECORD_UPDATED_DATE"))
                    loUsrKRADetails.leshkraupdatetype.EditValue = lodt.Rows(0).Item("KRA_ENTI_UPDATERES").ToString().Trim()
                    loUsrKRADetails.leshkraupdatetype.Text = lodt.Rows(0).Item("KRA_ENTI_VER_STAT_DESC").ToString().Trim()

                    ' The second holder's check boxes use the same case-insensitive Y test.
                    If lodt.Rows(0).Item("KRA_ENTI_UPDATE").ToString().Trim() = "Y" Then
                        loUsrKRADetails.chkshkracustomer.Checked = True
                    Else
                        loUsrKRADetails.chkshkracustomer.Checked = False
                    End If

                    If lodt.Rows(0).Item("KRA_ENTIMODDATE").ToString().Trim() = "Y" Then
                        loUsrKRADetails.chkshkramodified.Checked = True
                    Else
                        loUsrKRADetails.chkshkramodified.Checked = False
                    End If
                End If
                ' The table is disposed only when one came back. lodt is cleared in either case,
                ' so the third-holder query starts from Nothing.
                lodt.Dispose()
            End If
            lodt = Nothing

            '--------------------------------------------------------------------Third and second holder-------------------------------------------------------------------
            lsQuery = String.Empty
            ' The third-holder query uses the same columns with IS2 in place of IS1 and is gated
            ' on KRA_IS2_DOC_STATUS = 'Y'. Its row fills the th-prefixed controls, and a missing
            ' row leaves those controls unchanged.
            lsQuery = lsQuery & "SELECT kra_adhardtl,kra_net_worth,KRA_IS2_FATHER,KRA_IS2_OCC_OTHER,KRA_IS2_OFFTEL,KRA_IS2_STDNO,"
            lsQuery = lsQuery & "KRA_IS2_STD_OFFICE,KRA_IS2_FAX,KRA_IS2_IPV_PER_NAME,KRA_IS2_IPV_DESG,KRA_IS2_IPV_DEPT,"
            lsQuery = lsQuery & "KRA_IS2_CORR_STATE,KRA_IS2_PFR_STATE,ANNUAL_INCOME_RANGE,KRA_IS2_CORR_CNTRY,KRA_IS2_CORR_DOC,"
            lsQuery = lsQuery & "KRA_IS2_RESIDENT,KRA_IS2_IPV_FLAG_YN,KRA_IS2_DOC_SUBMIT,KRA_IS2_MARI_STAT,KRA_IS2_NATIONALITY,"
            lsQuery = lsQuery & "KRA_IS2_OCCUP,KRA_IS2_PAN_PERCODE,KRA_IS2_PAN_PERID_KYC,KRA_IS2_PFR_CNTRY,KRA_IS2_PFR_REQD,"
            lsQuery = lsQuery & "KRA_IS2_POLI_CONN,KRA_IS2_RES_PROOF,KRA_IS2_RES_STATUS,KRA_IS2_ANC,KRA_IS2_ANE,KRA_IS2_GENDER,"
            lsQuery = lsQuery & "KRA_IS2_OTHER_NATIONALITY,KRA_IS2_IPV_DATE,KRA_IS2_KRA_CORR_PROOF_DATE,KRA_IS2_KRA_PFR_PROOF_DATE,"
            lsQuery = lsQuery & "AC_HOLD_TYPE_FLAG_ARR,AC_HOLD_TYPE_ARR,AC_TYPE_CENTRAL_KYC_ARR,FATHER_SPOUSE_FLAG_ARR,"
            lsQuery = lsQuery & "FATHER_SPOUSE_PREFIX_ARR,CNTRY_INCORP_ARR,CNTRY_RESI_ARR,IDTYP_KYCFLAG_ARR,TAXID_NO_ARR,"
            lsQuery = lsQuery & "TIN_NOT_AVAL_RESION_ARR,PERM_ADDR_TYPE_ARR,CORR_ADDR_TYPE_ARR,RISK_CATEG_ARR,IPVBRANCH_ARR,"
            lsQuery = lsQuery & "EMP_CODE_ARR,KYC_DECLARATION_DT_ARR,APPLICATION_NO,KRA_KYC_AGENCY_ARR,CKYC_NO,FATHER_MOTHER_ADDHAR_VID,"
            lsQuery = lsQuery & "kra_add_1_ack_name,kra_add_1_pan_no,kra_add_2_ack_name,kra_add_2_pan_no,KRA_IS2_FIRST_NAME,KRA_IS2_MID_NAME,"
            lsQuery = lsQuery & "Last_name,REL_to_PAN_arr,IS2_KRA_VERIFI_ID,KRA_IS2_KRA_VERIFI_STATUS,KRA_IS2_KRA_RECORD_UPDATED_DATE,"
            lsQuery = lsQuery & "KRA_IS2_KRA_RECORD_UPDATED_REASON,KRA_IS2_KRA_CUSTOMER_UPDATE,KRA_IS2_KRA_MODIFY_FNT,AADHAR_NO,KRA_NETWORTH_AS_ON,REGN_NUMBER,CorP_THV_Disignation_Entity FROM CA_KRA WHERE "
            lsQuery = lsQuery & "CLIENT_CODE='" & mnpcommonclientnumber & "' and KRA_STATUS='Y' and KRA_IS2_DOC_STATUS = 'Y'   "

            If gsEncryptFlag = 1 Then
                gsRandomKey = CStr(Rnd())
                lsQuery = lsQuery & " --" & gsRandomKey
                Logger.WriteLog(LogCategory.QueryDetail, "Query : " & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<SQL_ENCRYPTION_KEY_2>")
            End If

            ' The result lands in lodt, which is Nothing at this point after the clearing above.
            lodt = DBHelper.GetDataTable(lsQuery, gsConnectionString, gsProviderName, gsServerList(0), loMessage, gsEncryptFlag)

            If Not lodt Is Nothing Then
                If lodt.Rows.Count > 0 Then
                    ' This block mirrors the second-holder block field by field, using IS2 columns
                    ' and th-prefixed controls.
                    loUsrKRADetails.ctxtthkraadharno.Text = decrypt_data(lodt.Rows(0).Item("AADHAR_NO").ToString().Trim(), "AADHAR_NO")
                    loUsrKRADetails.ntxtthkranetworth.Text = lodt.Rows(0).Item("KRA_NETWORTH_AS_ON").ToString().Trim()
                    loUsrKRADetails.ctxtthkraregno.Text = lodt.Rows(0).Item("REGN_NUMBER").ToString().Trim()
                    loUsrKRADetails.ctxtthkraotheroccupation.Text = lodt.Rows(0).Item("CorP_THV_Disignation_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtthkrafathername.Text = lodt.Rows(0).Item("KRA_IS2_FATHER").ToString().Trim()
                    ' The same rule applies: a stored "0" shows as an empty box, and any other
                    ' value shows trimmed.
                    loUsrKRADetails.ctxtthkraisdno.Text = IIf(lodt.Rows(0).Item("KRA_IS2_OFFTEL").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS2_OFFTEL").ToString().Trim())
                    loUsrKRADetails.ctxtthkrastdno.Text = IIf(lodt.Rows(0).Item("KRA_IS2_STDNO").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS2_STDNO").ToString().Trim())
                    loUsrKRADetails.ctxtthkraresidence.Text = IIf(lodt.Rows(0).Item("KRA_IS2_STD_OFFICE").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS2_STD_OFFICE").ToString().Trim())
                    loUsrKRADetails.ctxtthkramobile.Text = IIf(lodt.Rows(0).Item("KRA_IS2_FAX").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS2_FAX").ToString().Trim())
                    loUsrKRADetails.ctxtthkraofficeno.Text = IIf(lodt.Rows(0).Item("KRA_IS2_FAX").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS2_FAX").ToString().Trim())
                    loUsrKRADetails.ctxtthkrafaxno.Text = IIf(lodt.Rows(0).Item("KRA_IS2_FAX").ToString().Trim() = "0", "", lodt.Rows(0).Item("KRA_IS2_FAX").ToString().Trim())
                    loUsrKRADetails.ctxtthkraIPVPersonname.Text = lodt.Rows(0).Item("IPV_Person_Name").ToString().Trim()
                    loUsrKRADetails.ctxtthkraIPVDesignation.Text = lodt.Rows(0).Item("IPV_Designation").ToString().Trim()
                    loUsrKRADetails.ctxtthkraIPVOrgname.Text = lodt.Rows(0).Item("IPV_Org").ToString().Trim()
                    loUsrKRADetails.ctxtthkracorrstateother.Text = lodt.Rows(0).Item("KRA_ENT_COR_OFF_STATE").ToString().Trim()
                    loUsrKRADetails.ctxtthkrapfrstateother.Text = lodt.Rows(0).Item("KRA_ENTREGADDRESSSTATE").ToString().Trim()
                    loUsrKRADetails.lethkraannualincome.EditValue = lodt.Rows(0).Item("ANNUAL_INCOME_RANGE").ToString().Trim()
                    loUsrKRADetails.lethkraannualincome.Text = lodt.Rows(0).Item("ANNUAL_INCOME_RANGE").ToString().Trim()
                    loUsrKRADetails.lethkracorrcountry.EditValue = lodt.Rows(0).Item("KRA_IS2_CORR_CNTRY").ToString().Trim()
                    loUsrKRADetails.lethkracorrcountry.Text = lodt.Rows(0).Item("KRA_IS2_CORR_CNTRY").ToString().Trim()
                    loUsrKRADetails.lethkracorraddproof.EditValue = lodt.Rows(0).Item("KRA_IS2_CORR_DOC").ToString().Trim()
                    loUsrKRADetails.lethkracorraddproof.Text = lodt.Rows(0).Item("KRA_IS2_CORR_DOC").ToString().Trim()

                    ' The OTHERS test on the text from KRA_IS2_CORR_DOC decides whether
                    ' CORR_ADDR_PROOF_ARR is decrypted with the IDPROOFOTHERS tag.
                    If loUsrKRADetails.lethkracorraddproof.Text.Trim = "OTHERS" Then
                        loUsrKRADetails.ctxtthkracorrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                    Else
                        loUsrKRADetails.ctxtthkracorrrefid.Text = lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim()
                    End If
                    If gaProcessInfo(16) = "NOMINEEAMENDMENT" Then
                        If loUsrKRADetails.lethkracorraddproof.Text.Trim = "OTHERS" Then
                            loUsrKRADetails.ctxtthkracorrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                        End If
                    End If

                    loUsrKRADetails.lethkracorrstate.EditValue = lodt.Rows(0).Item("KRA_IS2_CORR_STATE").ToString().Trim()
                    loUsrKRADetails.lethkracorrstate.Text = lodt.Rows(0).Item("KRA_IS2_CORR_STATE").ToString().Trim()
                    loUsrKRADetails.lethkraipvflag.EditValue = lodt.Rows(0).Item("KRA_IS2_IPV_FLAG_YN").ToString().Trim()
                    loUsrKRADetails.lethkraipvflag.Text = lodt.Rows(0).Item("KRA_IS2_IPV_FLAG_YN").ToString().Trim()
                    loUsrKRADetails.lethkradocsubproof.EditValue = lodt.Rows(0).Item("KRA_IS2_DOC_SUBMIT").ToString().Trim()
                    loUsrKRADetails.lethkradocsubproof.Text = lodt.Rows(0).Item("KRA_IS2_DOC_SUBMIT").ToString().Trim()
                    loUsrKRADetails.lethkramaritalstatus.EditValue = lodt.Rows(0).Item("KRA_IS2_MARI_STAT").ToString().Trim()
                    loUsrKRADetails.lethkramaritalstatus.Text = lodt.Rows(0).Item("KRA_IS2_MARI_STAT").ToString().Trim()
                    loUsrKRADetails.lethkranationality.EditValue = lodt.Rows(0).Item("KRA_IS2_NATIONALITY").ToString().Trim()
                    loUsrKRADetails.lethkranationality.Text = lodt.Rows(0).Item("KRA_IS2_NATIONALITY").ToString().Trim()
                    loUsrKRADetails.lethkraoccupation.EditValue = lodt.Rows(0).Item("KRA_IS2_OCCUP").ToString().Trim()
                    loUsrKRADetails.lethkraoccupation.Text = lodt.Rows(0).Item("KRA_IS2_OCCUP").ToString().Trim()
                    loUsrKRADetails.lethkrapanexmpcateg.EditValue = lodt.Rows(0).Item("KRA_IS2_PAN_PERCODE").ToString().Trim()
                    loUsrKRADetails.lethkrapanexmpcateg.Text = lodt.Rows(0).Item("KRA_IS2_PAN_PERCODE").ToString().Trim()
                    loUsrKRADetails.lethkrapanid.EditValue = lodt.Rows(0).Item("KRA_IS2_PAN_PERID_KYC").ToString().Trim()
                    loUsrKRADetails.lethkrapanid.Text = lodt.Rows(0).Item("KRA_IS2_PAN_PERID_KYC").ToString().Trim()
                    loUsrKRADetails.lethkrapfraddproof.EditValue = lodt.Rows(0).Item("KRA_IS2_PFR_REQD").ToString().Trim()
                    loUsrKRADetails.lethkrapfraddproof.Text = lodt.Rows(0).Item("KRA_IS2_PFR_REQD").ToString().Trim()
                    ' The third holder's permanent proof follows the same OTHERS rule, keyed on
                    ' text from KRA_IS2_PFR_REQD.
                    If loUsrKRADetails.lethkrapfraddproof.Text.Trim = "OTHERS" Then
                        loUsrKRADetails.ctxtthkrapfrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                    Else
                        loUsrKRADetails.ctxtthkrapfrrefid.Text = lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim()
                    End If

                    ' In a nominee amendment, an EditValue of OTHERS also triggers decryption of
                    ' the permanent-proof reference.
                    If gaProcessInfo(16) = "NOMINEEAMENDMENT" Then
                        If loUsrKRADetails.lethkrapfraddproof.EditValue.ToString().Trim() = "OTHERS" Then
                            loUsrKRADetails.ctxtthkrapfrrefid.Text = decrypt_data(lodt.Rows(0).Item("CORR_ADDR_PROOF_ARR").ToString().Trim(), "IDPROOFOTHERS")
                        End If
                    End If
                    loUsrKRADetails.lethkrapfrcountry.EditValue = lodt.Rows(0).Item("KRA_IS2_PFR_CNTRY").ToString().Trim()
                    loUsrKRADetails.lethkrapfrcountry.Text = lodt.Rows(0).Item("KRA_IS2_PFR_CNTRY").ToString().Trim()
                    loUsrKRADetails.lethkrapfrstate.EditValue = lodt.Rows(0).Item("KRA_IS2_PFR_STATE").ToString().Trim()
                    loUsrKRADetails.lethkrapfrstate.Text = lodt.Rows(0).Item("KRA_IS2_PFR_STATE").ToString().Trim()
                    loUsrKRADetails.lethkrapoliticalconn.EditValue = lodt.Rows(0).Item("KRA_IS2_POLI_CONN").ToString().Trim()
                    loUsrKRADetails.lethkrapoliticalconn.Text = lodt.Rows(0).Item("KRA_IS2_POLI_CONN").ToString().Trim()
                    loUsrKRADetails.lethkraresproof.EditValue = lodt.Rows(0).Item("KRA_IS2_RES_PROOF").ToString().Trim()
                    loUsrKRADetails.lethkraresproof.Text = lodt.Rows(0).Item("KRA_IS2_RES_PROOF").ToString().Trim()
                    loUsrKRADetails.lethkraresstatus.EditValue = lodt.Rows(0).Item("KRA_IS2_RES_STATUS").ToString().Trim()
                    loUsrKRADetails.lethkraresstatus.Text = lodt.Rows(0).Item("KRA_IS2_RES_STATUS").ToString().Trim()
                    loUsrKRADetails.lethkrapancopyattached.EditValue = lodt.Rows(0).Item("KRA_IS2_ANC").ToString().Trim()
                    loUsrKRADetails.lethkrapancopyattached.Text = lodt.Rows(0).Item("KRA_IS2_ANC").ToString().Trim()
                    loUsrKRADetails.lethkrapanexempted.EditValue = lodt.Rows(0).Item("KRA_IS2_ANE").ToString().Trim()
                    loUsrKRADetails.lethkrapanexempted.Text = lodt.Rows(0).Item("KRA_IS2_ANE").ToString().Trim()
                    loUsrKRADetails.lethkragender.EditValue = lodt.Rows(0).Item("KRA_IS2_GENDER").ToString().Trim()
                    loUsrKRADetails.lethkragender.Text = lodt.Rows(0).Item("KRA_IS2_GENDER").ToString().Trim()
                    loUsrKRADetails.lethkraothernationality.EditValue = lodt.Rows(0).Item("SUB_NATURE_BUSS").ToString().Trim()

                    ' Null third-holder dates show 01-Jan-1900, the same fallback text as for the
                    ' second holder.
                    DirectCast(loUsrKRADetails.ddpthkraipvdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS2_IPV_DATE")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS2_IPV_DATE"))
                    DirectCast(loUsrKRADetails.ddpthkranetworthdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS2_NETWORTH_DT")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS2_NETWORTH_DT"))
                    DirectCast(loUsrKRADetails.ddpthkracorraddproofdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS2_KRA_CORR_PROOF_DATE")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS2_KRA_CORR_PROOF_DATE"))
                    DirectCast(loUsrKRADetails.ddpthkrapfraddproofdt, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("kra_is2_kra_pfr_proof_date")), "01-Jan-1900", lodt.Rows(0).Item("kra_is2_kra_pfr_proof_date"))
                    loUsrKRADetails.ctxtkra3PlaceofBirth.Text = CStr(GetDBValue(Of String)(lodt.Rows(0).Item("DOB_Arr")))

                    loUsrKRADetails.lethkraAcHolderTypeFlag.EditValue = lodt.Rows(0).Item("AC_HOLD_TYPE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.lethkraAcHolderTypeFlag.Text = lodt.Rows(0).Item("AC_HOLD_TYPE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.lethAcHolderType.EditValue = lodt.Rows(0).Item("AC_HOLD_TYPE_ARR").ToString().Trim()
                    loUsrKRADetails.lethAcHolderType.Text = lodt.Rows(0).Item("AC_HOLD_TYPE_ARR").ToString().Trim()

                    loUsrKRADetails.lethAcTypeCentralKyc.EditValue = lodt.Rows(0).Item("AC_TYPE_CENTRAL_KYC_ARR").ToString().Trim()
                    loUsrKRADetails.lethAcTypeCentralKyc.Text = lodt.Rows(0).Item("AC_TYPE_CENTRAL_KYC_ARR").ToString().Trim()

                    loUsrKRADetails.lethFatherSpouseFlag.EditValue = lodt.Rows(0).Item("FATHER_SPOUSE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.lethFatherSpouseFlag.Text = lodt.Rows(0).Item("FATHER_SPOUSE_FLAG_ARR").ToString().Trim()
                    loUsrKRADetails.lethFatherSpousePrefix.EditValue = lodt.Rows(0).Item("FATHER_SPOUSE_PREFIX_ARR").ToString().Trim()
                    loUsrKRADetails.lethFatherSpousePrefix.Text = lodt.Rows(0).Item("FATHER_SPOUSE_PREFIX_ARR").ToString().Trim()

                    loUsrKRADetails.lethCountryofIncorporation.EditValue = lodt.Rows(0).Item("CNTRY_INCORP_ARR").ToString().Trim()
                    loUsrKRADetails.lethCountryofIncorporation.Text = lodt.Rows(0).Item("CNTRY_INCORP_ARR").ToString().Trim()

                    loUsrKRADetails.lethCountryofResidence.EditValue = lodt.Rows(0).Item("CNTRY_RESI_ARR").ToString().Trim()
                    loUsrKRADetails.lethCountryofResidence.Text = lodt.Rows(0).Item("CNTRY_RESI_ARR").ToString().Trim()

                    loUsrKRADetails.lethIdentificationType.EditValue = lodt.Rows(0).Item("IDTYP_KYCFLAG_ARR").ToString().Trim()
                    loUsrKRADetails.lethIdentificationType.Text = lodt.Rows(0).Item("IDTYP_KYCFLAG_ARR").ToString().Trim()
                    loUsrKRADetails.ctxtthTaxIdNumber.Text = lodt.Rows(0).Item("TAXID_NO_ARR").ToString().Trim()

                    loUsrKRADetails.lethTINIssuingCountry.EditValue = lodt.Rows(0).Item("TIN_NOT_AVAL_RESION_ARR").ToString().Trim()
                    loUsrKRADetails.lethTINIssuingCountry.Text = lodt.Rows(0).Item("TIN_NOT_AVAL_RESION_ARR").ToString().Trim()

                    loUsrKRADetails.lethPermanentAddressType.EditValue = lodt.Rows(0).Item("PERM_ADDR_TYPE_ARR").ToString().Trim()
                    loUsrKRADetails.lethPermanentAddressType.Text = lodt.Rows(0).Item("PERM_ADDR_TYPE_ARR").ToString().Trim()

                    loUsrKRADetails.lethCorrAddressType.EditValue = lodt.Rows(0).Item("CORR_ADDR_TYPE_ARR").ToString().Trim()
                    loUsrKRADetails.lethCorrAddressType.Text = lodt.Rows(0).Item("CORR_ADDR_TYPE_ARR").ToString().Trim()

                    loUsrKRADetails.lethRiskCategory.EditValue = lodt.Rows(0).Item("RISK_CATEG_ARR").ToString().Trim()
                    loUsrKRADetails.lethRiskCategory.Text = lodt.Rows(0).Item("RISK_CATEG_ARR").ToString().Trim()

                    loUsrKRADetails.ctxtthIPVBranch.Text = lodt.Rows(0).Item("IPVBRANCH_ARR").ToString().Trim()
                    loUsrKRADetails.ctxtthIPVEMPCode.Text = lodt.Rows(0).Item("EMP_CODE_ARR").ToString().Trim()

                    ' The declaration date is blank on null and otherwise assigned as a date.
                    If IsDBNull(lodt.Rows(0).Item("KYC_DECLARATION_DT_ARR")) Then
                        DirectCast(loUsrKRADetails.ddpthkycDeclarationDate, DevExpress.XtraEditors.TextEdit).Text = ""
                    Else
                        loUsrKRADetails.ddpthkycDeclarationDate.DateTime = lodt.Rows(0).Item("KYC_DECLARATION_DT_ARR")
                    End If

                    loUsrKRADetails.ctxtthDeclarationplace.Text = lodt.Rows(0).Item("KRA_KYC_AGENCY_ARR").ToString().Trim()
                    loUsrKRADetails.ctxtthGenmothername.Text = lodt.Rows(0).Item("FATHER_MOTHER_ADDHAR_VID").ToString().Trim()
                    ' The raw value goes to AccessibleDescription and the masked form goes to the
                    ' box, as for the other two holders.
                    DirectCast(loUsrKRADetails.ctxtckycno3.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).AccessibleDescription = lodt.Rows(0).Item("Father_Mother_Addhar_Vid").ToString().Trim()
                    loUsrKRADetails.ctxtckycno3.Text = MaskData("AADHAR_NO", lodt.Rows(0).Item("Father_Mother_Addhar_Vid").ToString().Trim())
                    loUsrKRADetails.lethckycidproof.EditValue = lodt.Rows(0).Item("CKyc_Id_Document_Entity").ToString().Trim()
                    loUsrKRADetails.lethckycidproof.Text = lodt.Rows(0).Item("CKyc_Id_Document_Entity").ToString().Trim()
                    loUsrKRADetails.ctxtthkraEID.Text = lodt.Rows(0).Item("KRA_ENTRESIDENCE").ToString().Trim()

                    loUsrKRADetails.ctxtldthnameasperPAN.Text = lodt.Rows(0).Item("KRA_ENTTOWN").ToString().Trim()
                    loUsrKRADetails.ctxtthfnameaspan.Text = lodt.Rows(0).Item("KRA_ENTSTATE").ToString().Trim()
                    loUsrKRADetails.ctxtthmnameaspan.Text = lodt.Rows(0).Item("KRA_ENTCOUNTRY").ToString().Trim()
                    loUsrKRADetails.ctxtthlnameaspan.Text = lodt.Rows(0).Item("KRA_ENTFAX").ToString().Trim()
                    loUsrKRADetails.ctxtThRelId.Text = lodt.Rows(0).Item("KRA_ENTRESILLEGALPROOF").ToString().Trim()
                    loUsrKRADetails.ctxtthkravid.Text = lodt.Rows(0).Item("KRA_ENTI_VER_ID").ToString().Trim()
                    loUsrKRADetails.ctxt3rdHolderKrastatus.Text = lodt.Rows(0).Item("KRA_ENTI_VER_STATUS").ToString().Trim()
                    DirectCast(loUsrKRADetails.ddpTHIncomedate, DevExpress.XtraEditors.TextEdit).Text = IIf(IsDBNull(lodt.Rows(0).Item("KRA_IS2_KRA_RECORD_UPDATED_DATE")), "01-Jan-1900", lodt.Rows(0).Item("KRA_IS2_KRA_RECORD_UPDATED_DATE"))
                    loUsrKRADetails.lethkraupdatetype.EditValue = lodt.Rows(0).Item("KRA_ENTI_UPDATERES").ToString().Trim()
                    loUsrKRADetails.lethkraupdatetype.Text = lodt.Rows(0).Item("KRA_ENTI_VER_STAT_DESC").ToString().Trim()

                    ' The third holder's check boxes use the same Y test.
                    If lodt.Rows(0).Item("KRA_ENTI_UPDATE").ToString().Trim() = "Y" Then
                        loUsrKRADetails.chkthkracustomer.Checked = True
                    Else
                        loUsrKRADetails.chkthkracustomer.Checked = False
                    End If

                    If lodt.Rows(0).Item("KRA_ENTIMODDATE").ToString().Trim() = "Y" Then
                        loUsrKRADetails.chkthkramodified.Checked = True
                    Else
                        loUsrKRADetails.chkthkramodified.Checked = False
                    End If

                End If
                ' set_code_details runs, and the first-holder tab page is selected, whenever the
                ' third query returned a table, even one with no rows. Both steps are skipped when
                ' that query returned Nothing. The table is then disposed and lodt cleared.
                set_code_details()
                loUsrKRADetails.tabkradetails.SelectedTabPage = loUsrKRADetails.tbpgfhkradetails
                lodt.Dispose()
                lodt = Nothing
            End If
        Catch ex As Exception
            ' Any exception while loading the three holder rows is reported and ends the sub. In
            ' that case the director grid, the grid settings and the firm name are not loaded.
            HandleException(ex, Nothing)
            Exit Sub
        End Try
        '-------------------------------Director/Partner----------------
        Try
            Dim lodtDirector As DataTable = Nothing
            lsQuery = String.Empty
            ' Director rows come from dp_kra_director by CLIENTCD, with DIRECTOR_SNO exposed as
            ' SNO. Unlike the ca_kra queries, there is no status filter, so every stored director
            ' row for the client comes back.
            lsQuery = lsQuery & "SELECT CLIENTCD,DIRECTOR_SNO SNO,KRA_DIRECTOR_NAME,KRA_UID,KRA_DIRECTOR_PAN,KRA_DIN FROM dp_kra_director where CLIENTCD='" & mnpcommonclientnumber & "'   "

            If gsEncryptFlag = 1 Then
                gsRandomKey = CStr(Rnd())
                lsQuery = lsQuery & " --" & gsRandomKey
                Logger.WriteLog(LogCategory.QueryDetail, "Query : " & lsQuery)
                lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<SQL_ENCRYPTION_KEY>")
            End If

            lodtDirector = DBHelper.GetDataTable(lsQuery, gsConnectionString, gsProviderName, gsServerList(0), loMessage, gsEncryptFlag)

            ' The grid is rebound only when rows exist; with no rows it keeps its earlier data
            ' source. After binding, mcmaskDINUID and mcDINUID are emptied, so DIN or UID entries
            ' from a previously shown client are not mixed with the new ones.
            If Not lodtDirector Is Nothing Then
                If lodtDirector.Rows.Count > 0 Then
                    loUsrKRADetails.grConkradirector.DataSource = lodtDirector.DefaultView
                    mcmaskDINUID.Clear() 'Clear previous directors due to duplicate values.
                    mcDINUID.Clear()
                End If
                lodtDirector.Dispose()
            End If


            ' setkragrid with "first" and then show_IOS_kradirector run even when no director rows
            ' were found or the query returned Nothing.
            Call setkragrid("first")
            Call show_IOS_kradirector()
            ' With no KRA edit mode, the director grid is read-only. In any edit mode, it is made
            ' editable only when the entity type box reads Non-PAN, in any letter case. For other
            ' entity types, the Editable setting is left as it was.
            If msKRAEditMode = "" Then
                loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = False
            Else
                If loUsrKRADetails.ctxtfhkraentity.Text = "Non-PAN" Then
                    loUsrKRADetails.grvwkradirector.OptionsBehavior.Editable = True
                End If
            End If


        Catch ex As Exception
            ' A failure in the director section is only reported; the sub goes on to the firm-name
            ' lookup.
            HandleException(ex, Nothing)
        End Try

        ' The firm name is looked up only for registration types 2 and 4. Other types leave
        ' ctxtcdslfirmnameforld untouched.
        If gnRegistrationType = 2 Or gnRegistrationType = 4 Then
            Try

                Dim ldTaxRes As DataTable = Nothing
                lsQuery = String.Empty
                ' ACCTMSTR is joined to CMBPMAS on fmnumb = cmbpid and filtered on lfcode '00'.
                ' The client number is appended without quotes here, so it is compared as a value
                ' rather than as quoted text as in the earlier queries. DISTINCT collapses
                ' repeated combinations, and only the first row's FP_LFRGID, exposed as firmname,
                ' is used.
                lsQuery = lsQuery & "SELECT distinct a.lfnacc AS FOLIONO, b.cmnumb AS DPID, a.fmnumb AS CLIENTID, a.FP_LFRGID as firmname FROM ACCTMSTR a join CMBPMAS b on (a.fmnumb =b.cmbpid) WHERE a.lfcode = '00' and a.fmnumb=" & mnpcommonclientnumber

                If gsEncryptFlag = 1 Then
                    gsRandomKey = CStr(Rnd())
                    lsQuery = lsQuery & " --" & gsRandomKey
                    Logger.WriteLog(LogCategory.QueryDetail, "Query : " & lsQuery)
                    lsQuery = CommonCryptoEngine.EncryptSql(lsQuery, "<SQL_ENCRYPTION_KEY>")
                End If

                ldTaxRes = DBHelper.GetDataTable(lsQuery, gsConnectionString, gsProviderName, gsServerList(0), loMessage, gsEncryptFlag)

                ' The table is disposed only when it had rows; the variable is cleared in both
                ' cases.
                If ldTaxRes.Rows.Count > 0 Then
                    loUsrGenInfo.ctxtcdslfirmnameforld.Text = ldTaxRes.Rows(0).Item("firmname").ToString.Trim()
                    ldTaxRes.Dispose()
                End If
                ldTaxRes = Nothing

            Catch ex As Exception
                HandleException(ex, Nothing)
                ' Leaving the sub here ends it just as falling through would, because no code
                ' follows the If block.
                Exit Sub
            End Try

        End If

    End Sub

End Class
