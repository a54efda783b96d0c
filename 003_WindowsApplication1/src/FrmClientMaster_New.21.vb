' Loads the saved details of one client or prospect into the form's segment-specific panels and
' grids. It picks the panels by comparing gblSettings(16) with mNSDLSEG, mIDBISEG, mRelSegCode and
' mStockSEg, and when gblJV is "Y" it also fills the JV panel. Each step builds a SQL string, adds
' a random suffix and encrypts it when gblEncryption is 1, runs it through DBEngine.GetDataTable,
' and then either copies the first row into controls or binds the whole table to a grid. The steps
' must run in order, because later ones read controls and grids filled by earlier ones: name
' lookups read code boxes set just before, and flag-setting loops search grids that were just
' bound. Option Compare Text makes every = and <> string comparison here case-insensitive, and any
' exception ends the remaining steps in ErrorHandler.
Option Compare Text

Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Count keys the prospect, characteristic and bank queries, while several other queries use
    ''' the form field mnpcommonclientnumber instead; Count is read but never assigned, despite
    ''' being ByRef. Merr is passed to every GetDataTable call and is not read afterwards, and
    ''' strQuery is rebuilt from empty before each query.
    ''' </summary>
    Friend Sub PopulateDetails(ByRef Count As Integer)

        ' ===============================================================================================

        Dim dttable, dtinner As DataTable

        Dim strQuery As String = ""
        Dim Merr As String = ""
        ' MFrmRowNo is reused as the index of several independent loops below; no loop depends on
        ' the value another one left behind.
        Dim MFrmRowNo As Integer = 0

        ' ===============================================================================================

        Try

            Call InitiallizeClientNO()

            ' Receives row handles from LocateByValue. A negative handle means the value was not
            ' found, which is why every use checks for >= 0 before writing cells.
            Dim loOriginalLeveRow As Integer

            ' ===============================================================================================

            If gblSettings(16) = mNSDLSEG Then

                ' Repeats the enclosing segment test, so its body runs whenever the outer branch
                ' does. It groups the prospect row, the UTI bank grid and the UTI proof steps.
                If gblSettings(16) = mNSDLSEG Then

                    dttable = Nothing

                    ' Only rows with ProspectRecordCount 0 or 1 qualify, and the key is compared
                    ' as a quoted string, so a Count of 42 becomes ProspectKey = '42'. Only the
                    ' first returned row is read below.
                    strQuery = "Select * from " & FIN_MASTER & "tbl_master_prospectDetails where (ProspectRecordCount=1 OR ProspectRecordCount=0) AND ProspectKey = '" & Count & "'"

                    ' When gblEncryption is 1, the plain query gets "~*" plus a fresh Rnd() value
                    ' as a suffix, is written to the debug log and is then encrypted with PASSKEY;
                    ' the same flag is passed to GetDataTable. Every query in this method repeats
                    ' this block, each time overwriting the shared gblRandomKey. Rnd() yields a
                    ' Single in [0, 1), so a suffix looks like "~*0.7055475".
                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    ' Every field below comes from row 0. When no prospect row matches, the panel
                    ' keeps its previous contents and the method goes on to the grid loads.
                    If dttable.Rows.Count > 0 Then

                        ' The agent, employee, product and sub-product code boxes filled here
                        ' drive the name lookups further down, which run only for codes that end
                        ' up non-empty.
                        loUsrSpecDetails.ctxtAgentcode.Text = dttable.Rows(0)("ProspectClientSpecDet_AgentCode").ToString()
                        loUsrSpecDetails.ctxtEmployeeCode.Text = dttable.Rows(0)("ProspectClientSpecDet_EmployeeCode").ToString()
                        loUsrSpecDetails.ctxtProductcode.Text = dttable.Rows(0)("ProspectClientSpecDet_ProductCode").ToString()
                        loUsrSpecDetails.ctxtSubProductCode.Text = dttable.Rows(0)("ProspectClientSpecDet_subProductCode").ToString()
                        loUsrSpecDetails.ctxtChannelPartner.Text = dttable.Rows(0)("ProspectClientSpecDet_ChannelPartner").ToString()
                        loUsrSpecDetails.ctxtPromoCode.Text = dttable.Rows(0)("ProspectClientSpecDet_PromoCode").ToString()
                        loUsrSpecDetails.ctxtLeadCode.Text = dttable.Rows(0)("ProspectClientSpecDet_LeadCode").ToString()
                        loUsrSpecDetails.ctxtchannelcode.Text = dttable.Rows(0)("ProspectClientSpecDet_ChannelCode").ToString()
                        loUsrSpecDetails.ctxtRMCode.Text = dttable.Rows(0)("ProspectClientSpecDet_RMCode").ToString()
                        loUsrSpecDetails.ctxtSOCode.Text = dttable.Rows(0)("ProspectClientSpecDet_ServiceOfficer").ToString()
                        loUsrSpecDetails.ctxtSCBCode.Text = dttable.Rows(0)("ProspectClientSpecDet_ServiceOfficerBranch").ToString()
                        loUsrSpecDetails.ctxtSCBName.Text = dttable.Rows(0)("ProspectClientSpecDet_ServiceOfficerBranchName").ToString()
                        loUsrSpecDetails.ctxtEmployerName.Text = dttable.Rows(0)("ProspectClientSpecDet_EmployerName").ToString()
                        loUsrSpecDetails.ctxtAddress1.Text = dttable.Rows(0)("ProspectClientSpecDet_Address1").ToString()
                        loUsrSpecDetails.ctxtAddress2.Text = dttable.Rows(0)("ProspectClientSpecDet_Address2").ToString()
                        loUsrSpecDetails.ctxtAddress3.Text = dttable.Rows(0)("ProspectClientSpecDet_Address3").ToString()
                        loUsrSpecDetails.ctxtCity.Text = dttable.Rows(0)("ProspectClientSpecDet_City").ToString()
                        loUsrSpecDetails.ctxtPinCode.Text = dttable.Rows(0)("ProspectClientSpecDet_PinCode").ToString()
                        loUsrSpecDetails.ctxtRemarks.Text = dttable.Rows(0)("ProspectClientSpecDet_Remarks").ToString()

                        ' Val returns 0 for empty, zero or non-numeric text, and all of those
                        ' leave the bank city blank. So "" and "0" blank it, and so does "ABC",
                        ' while "0412" has a Val of 412 and is shown unchanged as "0412". The
                        ' city-name lookup later runs only when this box is non-empty.
                        If Val(dttable.Rows(0)("ProspectClientSpecDet_BankCity").ToString()) = 0 Then
                            loUsrSpecDetails.ctxtBankCity.Text = ""
                        Else
                            loUsrSpecDetails.ctxtBankCity.Text = dttable.Rows(0)("ProspectClientSpecDet_BankCity").ToString()
                        End If

                        ' A blank or whitespace account category defaults to "Cash". Text and
                        ' EditValue both get the same string, so the combo both shows and holds
                        ' it. IIf evaluates both arms before choosing, so both column reads always
                        ' happen.
                        loUsrSpecDetails.ccboAccountCategory.Text = IIf(dttable.Rows(0)("ProspectClientSpecDet_AccountCategory").ToString().Trim() = "", "Cash", dttable.Rows(0)("ProspectClientSpecDet_AccountCategory").ToString())
                        loUsrSpecDetails.ccboAccountCategory.EditValue = IIf(dttable.Rows(0)("ProspectClientSpecDet_AccountCategory").ToString().Trim() = "", "Cash", dttable.Rows(0)("ProspectClientSpecDet_AccountCategory").ToString())

                        ' The column is read once as "Profile" and once as "profile". DataTable
                        ' column lookup by name ignores case when no two columns differ only by
                        ' case, so both refer to the same column. A blank value defaults to
                        ' "ADVENT".
                        loUsrSpecDetails.ccboProfile.Text = IIf(dttable.Rows(0)("ProspectClientSpecDet_Profile").ToString().Trim() = "", "ADVENT", dttable.Rows(0)("ProspectClientSpecDet_profile").ToString())
                        loUsrSpecDetails.ccboProfile.EditValue = IIf(dttable.Rows(0)("ProspectClientSpecDet_Profile").ToString().Trim() = "", "ADVENT", dttable.Rows(0)("ProspectClientSpecDet_profile").ToString())

                        ' The state comes from a GenDet column of the prospect row, not a SpecDet
                        ' one, and is trimmed before display.
                        loUsrSpecDetails.lestatelookup.Text = dttable.Rows(0).Item("ProspectClientGenDet_State").ToString().Trim()

                        ' A blank line of business defaults to "Trading", and the bill category in
                        ' the next pair defaults to "Cash". Both follow the same
                        ' Text-then-EditValue pattern.
                        loUsrSpecDetails.ccboLineofBusiness.Text = IIf(dttable.Rows(0)("ProspectClientSpecDet_lineofbusiness").ToString().Trim() = "", "Trading", dttable.Rows(0)("ProspectClientSpecDet_lineofbusiness").ToString())
                        loUsrSpecDetails.ccboLineofBusiness.EditValue = IIf(dttable.Rows(0)("ProspectClientSpecDet_lineofbusiness").ToString().Trim() = "", "Trading", dttable.Rows(0)("ProspectClientSpecDet_lineofbusiness").ToString())

                        loUsrSpecDetails.ccboBillCategory.Text = IIf(dttable.Rows(0)("ProspectClientSpecDet_billcategory").ToString().Trim() = "", "Cash", dttable.Rows(0)("ProspectClientSpecDet_billcategory").ToString())
                        loUsrSpecDetails.ccboBillCategory.EditValue = IIf(dttable.Rows(0)("ProspectClientSpecDet_billcategory").ToString().Trim() = "", "Cash", dttable.Rows(0)("ProspectClientSpecDet_billcategory").ToString())

                        ' Scheme and scheme type have no default, so blank stored values are
                        ' written as blank.
                        loUsrSpecDetails.ccBoScheme.Text = dttable.Rows(0)("ProspectClientSpecDet_scheme").ToString()
                        loUsrSpecDetails.ccBoScheme.EditValue = dttable.Rows(0)("ProspectClientSpecDet_scheme").ToString()

                        loUsrSpecDetails.ccboSchemeType.Text = dttable.Rows(0)("ProspectClientSpecDet_schemeType").ToString()
                        loUsrSpecDetails.ccboSchemeType.EditValue = dttable.Rows(0)("ProspectClientSpecDet_schemeType").ToString()

                        ' A blank CDSIL billing value defaults to "Active".
                        loUsrSpecDetails.ccboCDSILBilling.Text = IIf(dttable.Rows(0)("ProspectClientSpecDet_CDSIL_billing").ToString().Trim() = "", "Active", dttable.Rows(0)("ProspectClientSpecDet_CDSIL_billing").ToString())
                        loUsrSpecDetails.ccboCDSILBilling.EditValue = IIf(dttable.Rows(0)("ProspectClientSpecDet_CDSIL_billing").ToString().Trim() = "", "Active", dttable.Rows(0)("ProspectClientSpecDet_CDSIL_billing").ToString())

                        ' DBNull becomes an empty string; any other value is the raw column
                        ' object, which the assignment converts to text. The POA date of birth and
                        ' POA date further down follow the same rule.
                        loUsrSpecDetails.ddputistatusdate.Text = IIf(IsDBNull(dttable.Rows(0).Item("ProspectClientSpecDet_UTIStatusDate")) = True, "", dttable.Rows(0).Item("ProspectClientSpecDet_UTIStatusDate"))

                        loUsrSpecDetails.ccboeduqualification.Text = dttable.Rows(0).Item("ProspectClientSpecDet_EducationalQual").ToString()
                        loUsrSpecDetails.ntxttotalportfolioper.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utitotalportfolioper").ToString()
                        loUsrSpecDetails.ntxtinvstduration.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiInvestmentDuration").ToString()
                        loUsrSpecDetails.ccborisktolerence.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiriskTolerence").ToString()
                        loUsrSpecDetails.ccbooverallinvstgoals.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utioverallInvestmentGoals").ToString()

                        loUsrSpecDetails.ctxtutisecondaryemail.Text = dttable.Rows(0).Item("ProspectClientSpecDet_UTISecondaryEmail").ToString()

                        ' A value of "Y" (in any case) ticks the suitability check; anything else
                        ' leaves the box as it already was. The POA flag below, by contrast, is
                        ' set in both directions.
                        If dttable.Rows(0).Item("ProspectClientSpecDet_ipv").ToString() = "Y" Then
                            loUsrSpecDetails.chkutisuitabilitycheck.Checked = True
                        End If

                        loUsrSpecDetails.spnedutisutabilityrating.Text = dttable.Rows(0).Item("ProspectClientSpecDet_UTISutabilityRating").ToString()

                        If dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa").ToString() = "Y" Then
                            loUsrSpecDetails.chkutipoaflag.Checked = True
                        Else
                            loUsrSpecDetails.chkutipoaflag.Checked = False
                        End If

                        loUsrSpecDetails.ctxtutipoaname.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_name").ToString()
                        ' A stored relation that matches one of the combo's items is selected
                        ' directly. Any other value, including blank, selects "OTHERS" and puts
                        ' the trimmed text into the other-relation box. For example, if the items
                        ' include "FATHER", that is selected as is; a value not in the list, such
                        ' as "COUSIN", gives "OTHERS" with "COUSIN" in the free-text box.
                        If loUsrSpecDetails.ccboutipoarelation.Properties.Items.Contains(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_relation").ToString().Trim()) Then

                            loUsrSpecDetails.ccboutipoarelation.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_relation").ToString().Trim()
                            loUsrSpecDetails.ccboutipoarelation.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_relation").ToString().Trim()

                        Else
                            loUsrSpecDetails.ccboutipoarelation.EditValue = "OTHERS"
                            loUsrSpecDetails.ccboutipoarelation.Text = "OTHERS"
                            loUsrSpecDetails.ctxtutipoaOtherRelation.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_relation").ToString().Trim()
                        End If
                        loUsrSpecDetails.ctxtutipoamobile.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_mobile").ToString()

                        loUsrSpecDetails.ctxtutipoacontact.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_contact").ToString()
                        loUsrSpecDetails.ctxtutipoapan.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_pan").ToString()

                        ' The same DBNull-to-empty rule as the status date applies to both POA
                        ' dates.
                        loUsrSpecDetails.ddputipoadob.Text = IIf(IsDBNull(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_dob")) = True, "", dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_dob"))
                        loUsrSpecDetails.ddputipoadate.Text = IIf(IsDBNull(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_date")) = True, "", dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_date"))

                        loUsrSpecDetails.ctxtutipoaemailid.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_EmailID").ToString()
                        loUsrSpecDetails.ctxtutipoaaddress1.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_address1").ToString()
                        loUsrSpecDetails.ctxtutipoaaddress2.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_address2").ToString()
                        loUsrSpecDetails.ctxtutipoaaddress3.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_address3").ToString()

                        loUsrSpecDetails.ctxtutipoafinalstatus.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_final_status").ToString()
                        loUsrSpecDetails.ctxtutipincode.Text = dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_pincode").ToString()

                        loUsrSpecDetails.cboutimarketvalueportfolio.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiMktValueOfPortfolio").ToString()
                        loUsrSpecDetails.cboutimarketvalueportfolio.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_utiMktValueOfPortfolio").ToString()

                        loUsrSpecDetails.ctxtutiotherresstatus.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiOtherResidenceStatus").ToString()

                        loUsrSpecDetails.ntxtutiinvexpinstock.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiInveExpInStock").ToString()
                        loUsrSpecDetails.ntxtutiinvexpinderivative.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiInveExpInDerivative").ToString()
                        loUsrSpecDetails.ntxtutiinvexpinmf.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiInveExpInMF").ToString()
                        loUsrSpecDetails.ntxtutiinvexpinotherfields.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiInveExpInOtherFields").ToString()

                        ' These six POA columns go through CheckNull(Of String), not ToString like
                        ' the neighbouring fields.
                        loUsrSpecDetails.ctxtutipoacity.Text = CheckNull(Of String)(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_city"))
                        loUsrSpecDetails.ctxtutipoastate.Text = CheckNull(Of String)(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_state"))
                        loUsrSpecDetails.ctxtutipoacountry.Text = CheckNull(Of String)(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_country"))
                        loUsrSpecDetails.ctxtutipoaisdno.Text = CheckNull(Of String)(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_ISDNo"))
                        loUsrSpecDetails.ctxtutipoastdno.Text = CheckNull(Of String)(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_STDNo"))
                        loUsrSpecDetails.ctxtutipoabirthplace.Text = CheckNull(Of String)(dttable.Rows(0).Item("ProspectClientSpecDet_uti_poa_BirthPlace"))

                        loUsrSpecDetails.ccboutiactype.Text = dttable.Rows(0).Item("ProspectClientSpecDet_utiActype").ToString()
                        loUsrSpecDetails.ccboutiactype.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_utiActype").ToString()

                        loUsrSpecDetails.ccbouticlienttype.Text = dttable.Rows(0).Item("ProspectClientSpecDet_UTIClientType").ToString()
                        loUsrSpecDetails.ccbouticlienttype.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_UTIClientType").ToString()

                        ' The three email-delivery boxes are ticked only for "Y". Every other
                        ' value unticks them, including DBNull, whose ToString is empty.
                        loUsrSpecDetails.chkutiSOAbyemail.CheckState = IIf(dttable.Rows(0).Item("ProspectClientSpecDet_utiSOAByEmail").ToString() = "Y", CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiSOHbyemail.CheckState = IIf(dttable.Rows(0).Item("ProspectClientSpecDet_utiSOHByEmail").ToString() = "Y", CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiBillingbyemail.CheckState = IIf(dttable.Rows(0).Item("ProspectClientSpecDet_utiBillingByEmail").ToString() = "Y", CheckState.Checked, CheckState.Unchecked)

                        ' These product flags are numeric: the box is ticked only when Val of the
                        ' column equals 1. So "1" and "1.0" tick it, while "Y", "", "0" and "2"
                        ' leave it unticked.
                        loUsrSpecDetails.chkutiIPO.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiIPO").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiGOI.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiGOI").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiFD.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiFD").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiMF.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiMF").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiNCD.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiNCD").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiOFS.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiOFS").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)
                        loUsrSpecDetails.chkutiinfrabonds.CheckState = IIf(Val(dttable.Rows(0).Item("ProspectClientSpecDet_utiInfraBonds").ToString()) = 1, CheckState.Checked, CheckState.Unchecked)

                        ' The occupation lookup gets EditValue first and then the same trimmed
                        ' text as Text, the order used for the other lookups in this method.
                        loUsrSpecDetails.leOccupation.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_Occupation").ToString().Trim()
                        loUsrSpecDetails.leOccupation.Text = dttable.Rows(0).Item("ProspectClientSpecDet_Occupation").ToString().Trim()
                        loUsrSpecDetails.chksuspentionflag.CheckState = IIf(dttable.Rows(0).Item("ProspectClientSpecDet_SuspentionFlag").ToString() = "Y", CheckState.Checked, CheckState.Unchecked)
                        ' The suspension-reason editor's data source is cleared before the stored
                        ' reason string becomes its EditValue. Its check marks are then rebuilt
                        ' from Properties.Items in the two loops below.
                        loUsrSpecDetails.lesuspentionreason.Properties.DataSource = Nothing

                        loUsrSpecDetails.lesuspentionreason.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_SuspentionReason").ToString()
                        ' The POA UID is passed through GetEncryptedData with gblPASSKEY before
                        ' display, so the box holds the transformed value rather than the stored
                        ' one. The DPPOA grid further down handles its UIDs the same way.
                        loUsrSpecDetails.ctxtutipoauid.Text = GetEncryptedData(dttable.Rows(0).Item("ProspectClientSpecDet_PoaUID").ToString().Trim(), gblPASSKEY)

                        loUsrSpecDetails.txtPoacountryofbirth.Text = dttable.Rows(0).Item("ProspectClientSpecDet_PoaCountryBirth").ToString()

                        loUsrSpecDetails.lepoanationality.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_PoaNationality").ToString()
                        loUsrSpecDetails.lepoaaddressproof.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_PoaAddressProof").ToString()
                        loUsrSpecDetails.ctxtUTIPoaRelID.Text = dttable.Rows(0).Item("ProspectClientSpecDet_UtiPoaRelID").ToString()
                        loUsrSpecDetails.ctxtchargebankacnumber.Text = dttable.Rows(0).Item("ProspectClientSpecDet_ChargeAccountNumber").ToString()
                        loUsrSpecDetails.ctxtchargebankname.Text = dttable.Rows(0).Item("ProspectClientSpecDet_ChargeBankName").ToString()
                        loUsrSpecDetails.ctxtchargemicrcode.Text = dttable.Rows(0).Item("ProspectClientSpecDet_ChargeMicrCode").ToString()
                        loUsrSpecDetails.ctxtChargebranchcode.Text = dttable.Rows(0).Item("ProspectClientSpecDet_ChargeBranchCode").ToString()

                        ' The bank account type is assigned as the raw column object without
                        ' ToString, so a DBNull reaches EditValue as is, unlike the neighbouring
                        ' fields.
                        loUsrSpecDetails.leChangebankactype.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_ChangeBankAcType")
                        loUsrSpecDetails.lechargebankstatus.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_ChargeBankStatus").ToString()

                        ' The deactivation date is shown via ToString, so a DBNull date appears
                        ' blank. The deactivation flag below sets its check box in both directions
                        ' on "Y".
                        loUsrSpecDetails.dtUpdatedDate.Text = dttable.Rows(0).Item("ProspectClientSpecDet_UTIEmailMobNoDeactiveUpdationDate").ToString()
                        If dttable.Rows(0).Item("ProspectClientSpecDet_UTIEmailMobDeactive").ToString() = "Y" Then
                            loUsrSpecDetails.chkEmaiMobiledeff.Checked = True
                        Else
                            loUsrSpecDetails.chkEmaiMobiledeff.Checked = False
                        End If

                        ' Keeps the raw stored suspension reason in the global
                        ' gbl_uti_SuspentionReason. The check-list loops below only read the
                        ' editor and do not change this copy.
                        gbl_uti_SuspentionReason = dttable.Rows(0).Item("ProspectClientSpecDet_SuspentionReason").ToString()

                        '------------------------------------------------------

                        Dim i, j As Integer

                        ' The first pass clears every check mark, so items ticked for a previously
                        ' loaded client do not carry over.
                        For i = 0 To loUsrSpecDetails.lesuspentionreason.Properties.Items.Count - 1

                            loUsrSpecDetails.lesuspentionreason.Properties.Items(i).CheckState = CheckState.Unchecked

                        Next

                        '------------------------------------------------------

                        Dim nstr As String = ""

                        Dim onestr As String = ""

                        ' The second pass ticks each item whose text occurs anywhere in the stored
                        ' reason string. With a stored value of "Address mismatch,PAN pending",
                        ' the items "Address mismatch" and "PAN pending" are ticked. An item named
                        ' just "PAN" would be ticked too, because the match is by substring, not
                        ' by whole entry.
                        nstr = CStr(loUsrSpecDetails.lesuspentionreason.EditValue)

                        For j = 0 To loUsrSpecDetails.lesuspentionreason.Properties.Items.Count - 1

                            onestr = loUsrSpecDetails.lesuspentionreason.Properties.Items(j).ToString

                            ' CompareMethod.Text makes the search case-insensitive. InStr returns
                            ' a 1-based position, or 0 when not found, hence the > 0 test.
                            If InStr(nstr, onestr, CompareMethod.Text) > 0 Then

                                loUsrSpecDetails.lesuspentionreason.Properties.Items(j).CheckState = CheckState.Checked

                            End If

                        Next

                        '------------------------------------------------------

                        loUsrSpecDetails.lesuspentionreason.Text = dttable.Rows(0).Item("ProspectClientSpecDet_SuspentionReason").ToString()

                        ' The mother's name also comes from a GenDet column of the prospect row.
                        loUsrSpecDetails.ctxtutimothername.Text = dttable.Rows(0).Item("ProspectClientGenDet_MotherName").ToString()

                        ' The LD authorisation type is trimmed for EditValue but not for Text.
                        loUsrSpecDetails.leldauthotypesc.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_LDAuthotypeSC").ToString().Trim()
                        loUsrSpecDetails.leldauthotypesc.Text = dttable.Rows(0).Item("ProspectClientSpecDet_LDAuthotypeSC").ToString()

                        '------------------------------------------------------
                        If loUsrSpecDetails.ctxtAgentcode.Text <> "" Then

                            ' Each name lookup runs only when its code box is non-empty, and it
                            ' doubles any apostrophe in the code so the value stays inside the
                            ' quoted literal (O'NEIL becomes O''NEIL). The name is written only
                            ' when a row comes back; with no match, the name box keeps its
                            ' previous text.
                            strQuery = String.Empty

                            strQuery += "Select Agent_Name "

                            strQuery += "from " & FIN_MASTER & "Tbl_Master_Contactlist"

                            strQuery = strQuery & " Where Agent_Code='" & loUsrSpecDetails.ctxtAgentcode.Text.ToString().Trim().Replace("'", "''") & "'"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            ' Only the first matching contact row supplies the agent name.
                            dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dtinner.Rows.Count > 0 Then

                                loUsrSpecDetails.ctxtAgentName.Text = dtinner.Rows(0).Item("Agent_Name").ToString()

                                ' The lookup table is disposed only when it had rows. dtinner is
                                ' reset to Nothing afterwards in every case, before the next
                                ' lookup reuses it.
                                dtinner.Dispose()

                            End If

                        End If

                        dtinner = Nothing

                        If loUsrSpecDetails.ctxtEmployeeCode.Text <> "" Then

                            strQuery = String.Empty

                            ' The employee's full name is built in SQL by joining first and last
                            ' name with a space. With the default null-concatenation setting, a
                            ' NULL part makes the whole name NULL, which displays as blank.
                            strQuery += "Select Employee_FirstName + ' ' + Employee_LastName as Name from " & FIN_MASTER & "tbl_master_employee"

                            strQuery = strQuery & " Where Employee_Code ='" & loUsrSpecDetails.ctxtEmployeeCode.Text.ToString().Trim().Replace("'", "''") & "'"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dtinner.Rows.Count > 0 Then

                                loUsrSpecDetails.ctxtEmployeeName.Text = dtinner.Rows(0).Item("Name").ToString()

                                dtinner.Dispose()

                            End If

                        End If

                        dtinner = Nothing

                        If loUsrSpecDetails.ctxtProductcode.Text <> "" Then

                            strQuery = String.Empty

                            ' The product name comes back under the alias Name, which is the
                            ' column read below.
                            strQuery += "Select Product_Name as Name from " & FIN_MASTER & "tbl_master_product"

                            strQuery = strQuery & " Where Product_Code ='" & loUsrSpecDetails.ctxtProductcode.Text.ToString().Trim().Replace("'", "''") & "'"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dtinner.Rows.Count > 0 Then

                                loUsrSpecDetails.ctxtProductname.Text = dtinner.Rows(0).Item("Name").ToString()

                                dtinner.Dispose()

                            End If

                        End If

                        dtinner = Nothing

                        If loUsrSpecDetails.ctxtSubProductCode.Text <> "" Then

                            strQuery = String.Empty

                            ' The sub-product is matched on both its own code and the product code
                            ' from the box filled above, so the same sub-product code under a
                            ' different product does not match.
                            strQuery += "Select SubProduct_Name as Name from " & FIN_MASTER & "tbl_master_Subproduct"

                            strQuery = strQuery & " Where SubProduct_Code ='" & loUsrSpecDetails.ctxtSubProductCode.Text.ToString().Trim().Replace("'", "''") & "'"

                            strQuery = strQuery & " AND Product_Code ='" & loUsrSpecDetails.ctxtProductcode.Text.ToString().Trim().Replace("'", "''") & "'"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dtinner.Rows.Count > 0 Then

                                loUsrSpecDetails.ctxtSubProductName.Text = dtinner.Rows(0).Item("Name").ToString()

                                dtinner.Dispose()

                            End If

                        End If

                        dtinner = Nothing

                        ' The lookup is gated on the displayed box but queries the raw BankCity
                        ' column. A value that Val treats as 0 was blanked earlier and never
                        ' reaches this query.
                        If loUsrSpecDetails.ctxtBankCity.Text <> "" Then

                            strQuery = String.Empty

                            strQuery += "Select CIty_Name from " & FIN_MASTER & "Tbl_Master_City"

                            strQuery = strQuery & " Where CIty_code ='" & dttable.Rows(0)("ProspectClientSpecDet_BankCity").ToString().Trim().Replace("'", "''") & "'"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dtinner.Rows.Count > 0 Then

                                loUsrSpecDetails.ctxtBankCityName.Text = dtinner.Rows(0).Item("City_Name").ToString()

                                dtinner.Dispose()

                            End If

                        End If

                        dtinner = Nothing

                        ' The rejection-flag letter sets the status text and, for some letters,
                        ' which editors stay editable. "C" locks both rejection grids, "R" unlocks
                        ' them and disables the status date and remarks, "K" does the reverse, and
                        ' blank locks the grids. "I", "F" and "U" change only the text. Any other
                        ' letter leaves the status and editability from the previous load
                        ' untouched, and "r" counts as "R" because comparison ignores case.
                        If dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "C" Then
                            loUsrSpecDetails.ccboStatus.Text = "COMPLETE"
                            loUsrSpecDetails.grVwRejectionDetails.OptionsBehavior.Editable = False
                            loUsrSpecDetails.grVwRejectionReason.OptionsBehavior.Editable = False

                        ElseIf dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "R" Then
                            loUsrSpecDetails.ccboStatus.Text = "REJECTED"
                            loUsrSpecDetails.ddputistatusdate.Enabled = False
                            loUsrSpecDetails.ctxtRemarks.Enabled = False
                            loUsrSpecDetails.grVwRejectionDetails.OptionsBehavior.Editable = True
                            loUsrSpecDetails.grVwRejectionReason.OptionsBehavior.Editable = True

                        ElseIf dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "I" Then
                            loUsrSpecDetails.ccboStatus.Text = "INCOMPLETE"

                        ElseIf dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "F" Then
                            loUsrSpecDetails.ccboStatus.Text = "VERIFIED WITH REMARKS"

                        ElseIf dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "U" Then
                            loUsrSpecDetails.ccboStatus.Text = "UNVERIFIED"

                        ElseIf dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "K" Then

                            loUsrSpecDetails.ccboStatus.Text = "ACTIVE"
                            loUsrSpecDetails.ddputistatusdate.Enabled = True
                            loUsrSpecDetails.ctxtRemarks.Enabled = True
                            loUsrSpecDetails.grVwRejectionDetails.OptionsBehavior.Editable = False
                            loUsrSpecDetails.grVwRejectionReason.OptionsBehavior.Editable = False

                        ElseIf dttable.Rows(0).Item("ProspectClientSpecDet_RejectionFlag").ToString().Trim() = "" Then
                            loUsrSpecDetails.ccboStatus.Text = ""
                            loUsrSpecDetails.grVwRejectionDetails.OptionsBehavior.Editable = False
                            loUsrSpecDetails.grVwRejectionReason.OptionsBehavior.Editable = False

                        End If

                        ' The scrutinizer lookup gets the same trimmed value as EditValue and then
                        ' as Text.
                        loUsrSpecDetails.leScrutinizer.EditValue = dttable.Rows(0).Item("ProspectClientSpecDet_ScrutinizedBy").ToString().Trim()
                        loUsrSpecDetails.leScrutinizer.Text = dttable.Rows(0).Item("ProspectClientSpecDet_ScrutinizedBy").ToString().Trim()

                        ' Disposed only inside the rows branch; the variable is set to Nothing
                        ' below either way before it is reused.
                        dttable.Dispose()

                    End If

                    dttable = Nothing

                    '-------------------------------------------------------------------------------------------------------

                    strQuery = String.Empty

                    ' Rebuilds the UTI bank grid from characteristic rows for this client. The
                    ' account default is trimmed and cut to its first 30 characters, and the
                    ' account code is the last 10 characters of CharAcName, so a 14-character name
                    ' loses its first 4.
                    strQuery += "select left(ltrim(rtrim(CharAcDefault)),30) as BankAccountDefault,right(CharAcName,10) as BankAccountCode,rtrim(CharFirstName) as BankAccountDescription,SrcValue as Remark "

                    strQuery += "from exchangeinterface.dbo.changecharacteristics Charval "

                    ' RefCode2 is compared as a quoted string built from Count.
                    strQuery = strQuery & "where RefCode2='" & Count & "'"

                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    If Not (dttable Is Nothing) Then

                        If dttable.Rows.Count > 0 Then

                            ' Binding DefaultView ties the grid to the table's rows. Calling
                            ' Dispose afterwards does not empty a DataTable, so the grid still
                            ' shows them.
                            loUsrSpecDetails.grConUtiBankDetails.DataSource = dttable.DefaultView

                        Else
                            ' With no rows, the grid structure comes from the named layout
                            ' instead, and the Remark cell of the first three rows is blanked.
                            Call SetGridStructure("closingnpclient.COL_DM_Client_UTI_Bankdetails")

                            loUsrSpecDetails.grvwUTIBankdetails.SetRowCellValue(0, "Remark", "")
                            loUsrSpecDetails.grvwUTIBankdetails.SetRowCellValue(1, "Remark", "")
                            loUsrSpecDetails.grvwUTIBankdetails.SetRowCellValue(2, "Remark", "")
                        End If
                        dttable.Dispose()

                    End If

                    ' bln_DBVar decides whether this bank grid accepts edits. The same switch is
                    ' applied to each segment's bank grid further down.
                    If bln_DBVar = False Then
                        loUsrSpecDetails.grvwUTIBankdetails.OptionsBehavior.Editable = False
                    Else
                        loUsrSpecDetails.grvwUTIBankdetails.OptionsBehavior.Editable = True
                    End If

                    dttable = Nothing

                    strQuery = String.Empty

                    ' The proof master list is loaded with two seed columns, Existing and Flag,
                    ' both 0. Inactive entries are excluded, and a NULL Activation counts as
                    ' active through isnull(...,'Y'). This query is encrypted with a literal key
                    ' argument in place of PASSKEY.
                    strQuery += "Select RejectionField, Remark, 0 as Existing, 0 as Flag "
                    strQuery += "from " & FIN_MASTER & "Tbl_Master_UTIProof "
                    strQuery += "where isnull(Activation,'Y') = 'Y' "
                    strQuery += "order by RejectionField"

                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY_2>")
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    If Not (dttable Is Nothing) Then
                        ' If the master list is empty, the proof grid keeps its previous data
                        ' source, and the marking loop below searches that instead.
                        If dttable.Rows.Count > 0 Then
                            loUsrSpecDetails.grConUTIProof.DataSource = dttable.DefaultView
                        End If
                        dttable.Dispose()
                    End If

                    dttable = Nothing

                    strQuery = String.Empty

                    ' Reads the proofs already recorded for this client, matched on RefCode2 as a
                    ' quoted string.
                    strQuery += "Select RejectionField "
                    strQuery += "from " & FIN_MASTER & "Tbl_Trans_UTIProof where 1 = 1"
                    strQuery = strQuery & " and RefCode2 = '" & Count & "'"

                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    If Not (dttable Is Nothing) Then
                        If dttable.Rows.Count > 0 Then
                            ' Each recorded RejectionField is located in the master grid, and the
                            ' matching row gets Existing and Flag set to 1. A recorded proof
                            ' therefore shows as ticked, while unrecorded ones stay 0 and 0;
                            ' recorded fields missing from the master list are skipped.
                            For MFrmRowNo = 0 To dttable.Rows.Count - 1

                                Dim fieldvalue As String = CStr(dttable.Rows(MFrmRowNo)("RejectionField"))

                                ' LocateByValue searches from row handle 0 and returns the first
                                ' row whose RejectionField equals the value, so a later duplicate
                                ' entry in the master list is never marked.
                                loOriginalLeveRow = loUsrSpecDetails.grvwutiproof.LocateByValue(0, loUsrSpecDetails.grvwutiproof.Columns("RejectionField"), dttable.Rows(MFrmRowNo)("RejectionField"))

                                If loOriginalLeveRow >= 0 Then
                                    loUsrSpecDetails.grvwutiproof.SetRowCellValue(loOriginalLeveRow, "Existing", 1)
                                    loUsrSpecDetails.grvwutiproof.SetRowCellValue(loOriginalLeveRow, "Flag", 1)
                                End If

                            Next
                        End If
                        dttable.Dispose()
                    End If

                    dttable = Nothing

                End If

                ' From here on, the rejection-reason, rejection-details, SA, DPPOA and telecalling
                ' steps run for every load in this segment branch.
                dttable = Nothing

                strQuery = String.Empty

                ' The supplemental reasons grid is bound from Temp_Supplemental_Data, ordered by
                ' SL, whenever rows come back. With an empty table, the grid keeps its previous
                ' source.
                strQuery += "Select SL, RejectionField, Remark, Flag, Activation "
                strQuery += "from " & FIN_MASTER & "Temp_Supplemental_Data order by SL"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then
                        loUsrSpecDetails.grConRejectionReason.DataSource = dttable.DefaultView
                    End If
                    dttable.Dispose()

                Else
                    ' The Else is reached only when the result is Nothing, not merely empty. It
                    ' then runs the cleanup procedure and the flags procedure in one batch,
                    ' separated by a line break, and binds whatever that returns.
                    dttable = Nothing

                    strQuery = String.Empty

                    strQuery += "exec CleanUPFrom_Supplemental_Data " & vbCrLf

                    strQuery += "exec gProc_11_ModiFields.proc_Supplemental_Data_Client_Flags"

                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    If Not (dttable Is Nothing) Then

                        If dttable.Rows.Count > 0 Then
                            loUsrSpecDetails.grConRejectionReason.DataSource = dttable.DefaultView
                        End If

                        ' Renumbers SL as 1, 2, 3 from the top, stopping at the first row whose
                        ' Remark is empty, so rows after a blank remark keep their stored SL. For
                        ' remarks "A", "B", "" and "C", the first two rows get SL 1 and 2 and the
                        ' other two are left unchanged.
                        For MFrmRowNo = 0 To loUsrSpecDetails.grVwRejectionReason.RowCount - 1

                            If loUsrSpecDetails.grVwRejectionReason.GetRowCellValue(MFrmRowNo, "Remark") = "" Then
                                Exit For
                            End If

                            loUsrSpecDetails.grVwRejectionReason.SetRowCellValue(MFrmRowNo, "SL", MFrmRowNo + 1)

                        Next

                        dttable.Dispose()

                    End If

                End If

                dttable = Nothing

                strQuery = String.Empty

                ' Rejection details already recorded for this client, matched on RefCode2, fill
                ' the details grid when any exist.
                strQuery += "Select RejectionField, Remark, Flag "
                strQuery += "from " & FIN_MASTER & "Tbl_Trans_Supplemental_Data where 1 = 1"
                strQuery = strQuery & " and RefCode2 = '" & Count & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then
                        loUsrSpecDetails.grConRejectionDetails.DataSource = dttable.DefaultView
                    End If
                    dttable.Dispose()

                End If

                ' If the details grid still has no data source, it is bound to a query with "where
                ' 1 = 0". That returns no rows but the full column set, so the grid has
                ' RejectionField, Remark and Flag columns; sorting is then turned off for it.
                If loUsrSpecDetails.grConRejectionDetails.DataSource Is Nothing Then

                    strQuery = String.Empty

                    strQuery += "Select RejectionField, Remark, Flag from " & FIN_MASTER & "Tbl_Trans_Supplemental_Data where 1 = 0"

                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    loUsrSpecDetails.grConRejectionDetails.DataSource = dttable.DefaultView

                    loUsrSpecDetails.grVwRejectionDetails.OptionsCustomization.AllowSort = False

                    dttable.Dispose()

                End If

                dttable = Nothing

                '-------------------------------------------------------------------------------------------------------

                strQuery = String.Empty

                ' Each distinct SrcValue recorded for this client in the characteristics table is
                ' looked up in the rejection-reason grid. A match gets Flag 1 and Activation "Y";
                ' values not in the grid are ignored.
                strQuery += "select distinct SrcValue as RejectionField "

                strQuery += "from Exchangeinterface..ChangeCharacteristics "

                strQuery = strQuery & "where RefCode2='" & Count & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then

                        For MFrmRowNo = 0 To dttable.Rows.Count - 1

                            loOriginalLeveRow = loUsrSpecDetails.grVwRejectionReason.LocateByValue(0, loUsrSpecDetails.grVwRejectionReason.Columns("RejectionField"), dttable.Rows(MFrmRowNo).Item("RejectionField"))

                            If loOriginalLeveRow >= 0 Then

                                loUsrSpecDetails.grVwRejectionReason.SetRowCellValue(loOriginalLeveRow, "Flag", 1)
                                loUsrSpecDetails.grVwRejectionReason.SetRowCellValue(loOriginalLeveRow, "Activation", "Y")

                            End If

                        Next
                    End If
                    dttable.Dispose()

                Else
                    ' Reached only when the characteristic query returns Nothing. It loads every
                    ' row of Tbl_Trans_Supplemental_TranNo, with no client filter, into the TranNo
                    ' grid.
                    dttable = Nothing

                    strQuery = String.Empty

                    strQuery += "Select TranNo, TranDate, Remark from " & FIN_MASTER & "Tbl_Trans_Supplemental_TranNo"

                    If gblEncryption = 1 Then
                        gblRandomKey = CStr(Rnd())
                        strQuery = strQuery & "~*" & gblRandomKey
                        Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                        strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                    End If

                    dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                    If Not (dttable Is Nothing) Then
                        If dttable.Rows.Count > 0 Then
                            loUsrSpecDetails.grConTranNo.DataSource = dttable.DefaultView
                        End If
                        dttable.Dispose()
                    End If

                End If

                dttable = Nothing

                '--------------------------------------------------------------------------

                loUsrSpecDetails.grConTranNo.Visible = False

                ' This runs after the status block, so a blank mClientEditStatus locks both
                ' rejection grids even when an "R" status had unlocked them.
                If mClientEditStatus = "" Then
                    loUsrSpecDetails.grVwRejectionReason.OptionsBehavior.Editable = False
                    loUsrSpecDetails.grVwRejectionDetails.OptionsBehavior.Editable = False
                End If

                ' Loads the accounts that share the client's PAN from Tbl_Master_UTISADetails,
                ' excluding closed ("C") accounts and rows with an empty PAN or client code. Age
                ' and SeniorCitizen come back as the placeholders 0 and '' and are filled in
                ' below.
                strQuery = String.Empty

                strQuery += "Select ClientCode,"
                strQuery += " ClientName,"
                strQuery += " PanNo,"
                strQuery += " DateOfBirth,"
                strQuery += " 0 as Age,"
                strQuery += " '' as SeniorCitizen,"
                strQuery += " AccountType,"
                strQuery += " AccountStatus,"
                strQuery += " BranchCode,"
                strQuery += " CreateDate"
                strQuery += " From " & FIN_MASTER & "Tbl_Master_UTISADetails"
                strQuery += " Where isnull(AccountStatus,'') <> 'C'"
                strQuery += " and isnull(PanNo,'') <> ''"
                strQuery += " and isnull(ClientCode,'') <> ''"
                ' The PAN is read from the PAN box's Properties.AccessibleDescription, not its
                ' Text, then trimmed with apostrophes doubled.
                strQuery = strQuery & " and PanNo = '" & loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString().Trim().Replace("'", "''") & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then
                    If dttable.Rows.Count > 0 Then

                        ' blnSADetailsLoaded is set only when at least one account came back; an
                        ' empty result does not reset it.
                        loUsrSpecDetails.blnSADetailsLoaded = True
                        loUsrSpecDetails.grConUTISAdetails.DataSource = dttable.DefaultView

                        ' DateTime.Parse throws if the general-info date of birth is blank or not
                        ' a date. That exception goes to the Catch, so LoadSupplementaryDetails
                        ' and every later step are skipped for this load.
                        Dim dtDob As DateTime = DateTime.Parse(loUsrGenInfo.ddpgendob.Text)

                        dblClientAge = 0
                        ' Age in months is the number of month boundaries between the birth date
                        ' and today (the Now-to-string round trip drops the time), minus one when
                        ' today's day of month is before the birth day, then divided by 12. For
                        ' example, 780 boundaries with today on the 10th and birth on the 20th
                        ' give 779 months, which is 64.92 years, shown as 64.9 with SeniorCitizen
                        ' "N". On or after the 20th it is 780 months, exactly 65, giving "Y".
                        Me.dblClientAge = DateDiff(DateInterval.Month, dtDob, DateTime.Parse(Now.ToString("dd-MMM-yyyy")))
                        If Date.Today.Day < dtDob.Day Then dblClientAge -= 1
                        dblClientAge = dblClientAge / 12

                        ' The single age computed from the form's date of birth is written to
                        ' every account row. The 65 threshold is tested on the unrounded value,
                        ' and only the displayed age is rounded to one decimal.
                        For jt As Integer = 0 To loUsrSpecDetails.grVwUTISAdetails.RowCount - 1

                            loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(jt, "Age", Math.Round(dblClientAge, 1))

                            If dblClientAge >= 65 Then
                                loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(jt, "SeniorCitizen", "Y")
                            Else
                                loUsrSpecDetails.grVwUTISAdetails.SetRowCellValue(jt, "SeniorCitizen", "N")
                            End If

                        Next

                    Else
                        ' With no accounts, both the grid structure and the specific grid setup
                        ' are applied from the same layout name.
                        Call SetGridStructure("closingnpclient.COL_DM_Client_UTI_SADetails")
                        Call setSpecificGrid("closingnpclient.COL_DM_Client_UTI_SADetails")
                    End If
                    dttable.Dispose()
                End If

                Call LoadSupplementaryDetails()

                dttable = Nothing

                strQuery = String.Empty

                ' Loads the DPPOA rows for the client, keyed by UniqueKey and compared unquoted
                ' with mnpcommonclientnumber; rows with an empty name are excluded.
                strQuery += "Select DppSlNo,"
                strQuery += " DppName,"
                strQuery += " DppRelation,"
                strQuery += " DppPan,"
                strQuery += " DppUid,"
                strQuery += " DppDob"
                strQuery += " from " & FIN_MASTER & "Tbl_Master_UTIDPPOADetails"
                strQuery += " where isnull(DppName,'') <> ''"
                strQuery += " and UniqueKey = " & mnpcommonclientnumber

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then
                    If dttable.Rows.Count > 0 Then
                        loUsrSpecDetails.grconutidppoadetails.DataSource = dttable.DefaultView
                        ' Both UID lists are emptied before refilling, so they hold only this
                        ' client's UIDs.
                        mcmaskdppoaUID.Clear()
                        mcdppoaUID.Clear()
                        If gblSettings(16) = mNSDLSEG Then

                            Dim k As Integer

                            ' For each row with a non-empty UID, the raw value goes to mcdppoaUID,
                            ' and the GetEncryptedData form goes to both mcmaskdppoaUID and the
                            ' grid cell, so the grid never shows the raw value. The two lists stay
                            ' aligned with each other. Rows with blank UIDs are skipped, so a list
                            ' index matches a grid row only when no earlier row was blank.
                            For k = 0 To dttable.Rows.Count - 1

                                If dttable.Rows(k).Item("DppUid").ToString().Trim() <> "" Then

                                    ' After the Clear above, at most one UID per row is added. The
                                    ' row count is therefore never below the list's count, so
                                    ' setting Capacity to it cannot fail.
                                    mcdppoaUID.Capacity = dttable.Rows.Count

                                    mcdppoaUID.Add(dttable.Rows(k).Item("DppUid").ToString().Trim())

                                    mcmaskdppoaUID.Add(GetEncryptedData(dttable.Rows(k).Item("DppUid").ToString().Trim(), gblPASSKEY))

                                    loUsrSpecDetails.grvwutidppoadetails.SetRowCellValue(k, "DppUid", GetEncryptedData(dttable.Rows(k).Item("DppUid").ToString().Trim(), gblPASSKEY))

                                End If

                            Next

                        End If

                    Else
                        ' With no DPPOA rows, the grid structure comes from a proof layout name.
                        Call SetGridStructure("Modiflds.COL_DM_Client_Uti_Proof")
                    End If
                    dttable.Dispose()

                End If

                dttable = Nothing

                strQuery = String.Empty

                ' Loads telecalling history that has a non-empty remark, newest call first.
                strQuery += "Select CallDate, Attempt, Reason, Remark, CalledBy "
                strQuery += "from " & FIN_MASTER & "Tbl_Trans_TeleCalling "
                strQuery += "where isnull(Remark,'') <> ''"
                strQuery = strQuery & " and UniqueKey = " & mnpcommonclientnumber & " order by CallDate desc"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then
                    If dttable.Rows.Count > 0 Then
                        ' When history exists, the attempt, reason and remark entry editors are
                        ' cleared. With none, only the grid structure is set and those editors
                        ' keep their values.
                        loUsrSpecDetails.grconTellecallingDet.DataSource = dttable.DefaultView
                        loUsrSpecDetails.leAttempt.EditValue = ""
                        loUsrSpecDetails.leTelecallingReason.EditValue = ""

                        loUsrSpecDetails.ctxtTelecallingRemark.Text = ""
                    Else
                        Call SetGridStructure("cal_MasterHistory.closingnpclient_Tellecalling")
                    End If
                    dttable.Dispose()
                End If

            ElseIf gblSettings(16) = mIDBISEG Then

                ' In this segment, one joined query fills the NORBENO panel, followed by a
                ' branch-name lookup and a proof batch.
                dttable = Nothing

                strQuery = String.Empty

                ' The first three joins are inner, so a client missing from any of those tables
                ' gets no row and the panel keeps its old values. The LEFT OUTER JOIN lets the
                ' cheque and corporate columns come back NULL. GROUP BY lists every selected
                ' column, collapsing identical rows produced by the joins, and ISNULL turns a
                ' missing cheque amount into 0.
                strQuery += "SELECT dstcode, CD.DstName as DstName, usrgeninf.dsaCode, usrgeninf.dsaName, "
                strQuery += "mkt.profilecode, mkt.profilename, "
                strQuery += "mkt.sourcebranchcode as sourcebranchcode, mkt.sourcebranchname as sourcebranchname, "
                strQuery += "mkt.ICMSDSTCode, mkt.ICMSDSTName, "
                strQuery += "mkt.AgentCode, Mkt.NORBENOAgentname, "
                strQuery += "mkt.DealerCode, Mkt.DealerName, "
                strQuery += "mkt.Accessbranch, "
                strQuery += "mkt.team_leaderdstcode, mkt.team_leaderdstname, "
                strQuery += "mkt.team_leaderagentcode, mkt.team_leaderagentname, "
                strQuery += "mkt.FranchiseeCode, mkt.FranchiseeName, "
                strQuery += "mkt.idbisourceBankbranch, mkt.sourceBranchbankname, "
                strQuery += "spsp.idbichequeno, "
                strQuery += "ISNULL(spsp.idbichqamount,0) AS idbichqamount, "
                strQuery += "spsp.DrawnonBank, spsp.idbiaccountno, "
                strQuery += "spsp.CorporateName, spsp.CorporateAddress, "
                strQuery += "spsp.PayMentMode, spsp.idbichequedate "
                strQuery += "FROM " & FIN_USERRO & "userrodetails usr "
                strQuery += "INNER JOIN " & FIN_USERRO & "UserROdetails_Userspecdetails usrgeninf on usr.clientcode = usrgeninf.clientcode "
                strQuery += "INNER JOIN " & FIN_MASTER & "Tbl_master_customerdst_rel CD on usrgeninf.Dstcode = CD.DstCode "
                strQuery += "inner join " & FIN_USERRO & "UserROdetails_POSDSADetails mkt on usrgeninf.clientcode = mkt.clientcode "
                strQuery += "LEFT OUTER JOIN " & FIN_MASTER & "SPECDETAILS_DLMNTPRNT_NORBENO spsp on usrgeninf.clientcode = spsp.clientcode "
                strQuery = strQuery & "WHERE usr.Clientcode = '" & mnpcommonclientnumber & "'"
                strQuery += " GROUP BY dstcode, CD.DstName, usrgeninf.dsaCode, usrgeninf.dsaName,"
                strQuery += " mkt.profilecode, mkt.profilename,"
                strQuery += " mkt.sourcebranchcode, mkt.sourcebranchname,"
                strQuery += " mkt.ICMSDSTCode, mkt.ICMSDSTName,"
                strQuery += " mkt.AgentCode, Mkt.NORBENOAgentname,"
                strQuery += " mkt.DealerCode, Mkt.DealerName, mkt.Accessbranch,"
                strQuery += " mkt.team_leaderdstcode, mkt.team_leaderdstname,"
                strQuery += " mkt.team_leaderagentcode, mkt.team_leaderagentname,"
                strQuery += " mkt.FranchiseeCode, mkt.FranchiseeName,"
                strQuery += " mkt.idbisourceBankbranch, mkt.sourceBranchbankname,"
                strQuery += " spsp.idbichequeno, spsp.idbichqamount, spsp.DrawnonBank,"
                strQuery += " spsp.idbiaccountno, spsp.CorporateName, spsp.CorporateAddress,"
                strQuery += " spsp.PayMentMode, spsp.idbichequedate"

                ' Unlike most queries here, this one is encrypted with a literal key argument in
                ' place of PASSKEY.
                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY_2>")
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then

                        ' Each lookup editor gets the code as Text and the name as EditValue, with
                        ' the name repeated in the matching text box. DBNull columns display as
                        ' blank.
                        loUsrNORBENODetails.geBankDSTCode.Text = dttable.Rows(0).Item("dstcode").ToString()
                        loUsrNORBENODetails.geBankDSTCode.EditValue = dttable.Rows(0).Item("dstName").ToString()

                        loUsrNORBENODetails.ctxtBankDSTName.Text = dttable.Rows(0).Item("dstName").ToString()

                        loUsrNORBENODetails.geDSACode.Text = dttable.Rows(0).Item("dsaCode").ToString()
                        loUsrNORBENODetails.geDSACode.EditValue = dttable.Rows(0).Item("dsaName").ToString()

                        loUsrNORBENODetails.ctxtDSAName.Text = dttable.Rows(0).Item("dsaName").ToString()

                        loUsrNORBENODetails.geProfileCode.Text = dttable.Rows(0).Item("ProfileCode").ToString()
                        loUsrNORBENODetails.geProfileCode.EditValue = dttable.Rows(0).Item("profileName").ToString()

                        loUsrNORBENODetails.ctxtProfileName.Text = dttable.Rows(0).Item("profileName").ToString()

                        loUsrNORBENODetails.geSourceBranch.Text = dttable.Rows(0).Item("sourcebranchcode").ToString()
                        loUsrNORBENODetails.geSourceBranch.EditValue = dttable.Rows(0).Item("sourcebranchname").ToString()

                        loUsrNORBENODetails.ctxtSourceBranchName.Text = dttable.Rows(0).Item("sourcebranchname").ToString()

                        loUsrNORBENODetails.geICMSDSTCode.Text = dttable.Rows(0).Item("ICMSDSTCode").ToString()
                        loUsrNORBENODetails.geICMSDSTCode.EditValue = dttable.Rows(0).Item("ICMSDSTName").ToString()

                        loUsrNORBENODetails.ctxtICMSDSTName.Text = dttable.Rows(0).Item("ICMSDSTName").ToString()

                        loUsrNORBENODetails.geAgentCode.Text = dttable.Rows(0).Item("AgentCode").ToString()
                        loUsrNORBENODetails.geAgentCode.EditValue = dttable.Rows(0).Item("NORBENOAgentName").ToString()

                        loUsrNORBENODetails.ctxtidbiagentname.Text = dttable.Rows(0).Item("NORBENOAgentName").ToString()

                        loUsrNORBENODetails.geDealerCode.Text = dttable.Rows(0).Item("DealerCode").ToString()
                        loUsrNORBENODetails.geDealerCode.EditValue = dttable.Rows(0).Item("DealerName").ToString()

                        loUsrNORBENODetails.ctxtDealerName.Text = dttable.Rows(0).Item("DealerName").ToString()

                        ' The access branch gets only its code here; its description is looked up
                        ' next using this Text.
                        loUsrNORBENODetails.geAccessBranch.Text = dttable.Rows(0).Item("Accessbranch").ToString()

                        loUsrNORBENODetails.geTeamLeaderDSTCode.Text = dttable.Rows(0).Item("team_leaderdstcode").ToString()
                        loUsrNORBENODetails.geTeamLeaderDSTCode.EditValue = dttable.Rows(0).Item("team_leaderdstname").ToString()

                        loUsrNORBENODetails.ctxtTeamLeaderDSTName.Text = dttable.Rows(0).Item("team_leaderdstname").ToString()

                        loUsrNORBENODetails.geTeamLeaderAgentCode.Text = dttable.Rows(0).Item("team_leaderagentcode").ToString()
                        loUsrNORBENODetails.geTeamLeaderAgentCode.EditValue = dttable.Rows(0).Item("team_leaderagentName").ToString()

                        loUsrNORBENODetails.ctxtTeamLeaderAgentName.Text = dttable.Rows(0).Item("team_leaderagentName").ToString()

                        loUsrNORBENODetails.geFranchiseeCode.Text = dttable.Rows(0).Item("FranchiseeCode").ToString()
                        loUsrNORBENODetails.geFranchiseeCode.EditValue = dttable.Rows(0).Item("FranchiseeName").ToString()

                        loUsrNORBENODetails.ctxtFranchiseeName.Text = dttable.Rows(0).Item("FranchiseeName").ToString()

                        loUsrNORBENODetails.geSourceBankBranch.Text = dttable.Rows(0).Item("idbisourceBankbranch").ToString()
                        loUsrNORBENODetails.geSourceBankBranch.EditValue = dttable.Rows(0).Item("sourceBranchbankname").ToString()

                        loUsrNORBENODetails.ctxtSourceBankBranchName.Text = dttable.Rows(0).Item("sourceBranchbankname").ToString()

                        loUsrNORBENODetails.ctxtidbichqno.Text = dttable.Rows(0).Item("idbichequeno").ToString()
                        loUsrNORBENODetails.ntxtidbichqamount.Text = dttable.Rows(0).Item("idbichqamount").ToString()

                        loUsrNORBENODetails.ctxtDrawnonBank.Text = dttable.Rows(0).Item("DrawnonBank").ToString()
                        loUsrNORBENODetails.ctxtidbiaccountno.Text = dttable.Rows(0).Item("idbiaccountno").ToString()

                        loUsrNORBENODetails.ctxtCorporateName.Text = dttable.Rows(0).Item("CorporateName").ToString()
                        loUsrNORBENODetails.ctxtCorporateAddress.Text = dttable.Rows(0).Item("CorporateAddress").ToString()
                        loUsrNORBENODetails.ccboPayMentMode.Text = dttable.Rows(0).Item("PayMentMode").ToString()

                        ' A NULL cheque date is replaced by a fixed default date string rather
                        ' than left blank.
                        loUsrNORBENODetails.ddpidbichequedate.Text = IIf(IsDBNull(dttable.Rows(0).Item("idbichequedate")) = True, "8 Feb 1998", dttable.Rows(0).Item("idbichequedate"))

                    End If
                    dttable.Dispose()
                End If

                dtinner = Nothing

                strQuery = String.Empty

                ' Looks up the access branch description using the code just written to
                ' geAccessBranch. This runs even when the detail query returned no row, in which
                ' case it uses whatever the editor already held.
                strQuery = strQuery & "Select Branch_description  from " & FIN_MASTER & "Tbl_master_branch where branch_code ='" & loUsrNORBENODetails.geAccessBranch.Text.ToString().Trim().Replace("'", "''") & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If dtinner.Rows.Count > 0 Then

                    loUsrNORBENODetails.ctxtAccessBranch.Text = dtinner.Rows(0).Item("Branch_description").ToString

                    dtinner.Dispose()
                End If

                dtinner = Nothing

                strQuery = String.Empty

                ' Builds a T-SQL loop that calls proc_get_ClientProof with the client code and
                ' @flag, adds the row count reported after each call to @flag, and stops once
                ' @flag exceeds 4. Counts of 2 and then 3 give @flag values of 2 and 5, ending
                ' after two calls. A count of 0 leaves @flag unchanged, so that call is repeated.
                strQuery += "declare @count integer " & vbCrLf & "declare @flag integer " & vbCrLf
                strQuery += "set @flag = 0  " & vbCrLf & "While @flag <=4  " & vbCrLf
                strQuery += "begin " & vbCrLf
                strQuery += vbTab & "exec " & FIN_MASTER & "proc_get_ClientProof"
                strQuery = strQuery & " '" & mnpcommonclientnumber & "'"
                strQuery += ", @flag" & vbCrLf & vbTab & "set @count = @@rowcount" & vbCrLf & vbTab & "set @flag= @flag + @count" & vbCrLf & "end"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    ' This batch is also encrypted with the literal key argument rather than
                    ' PASSKEY.
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY_2>")
                End If

                dtinner = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                ' The proof grid is bound only when the batch returns rows; with none, it keeps
                ' its previous source.
                If dtinner.Rows.Count > 0 Then

                    loUsrNORBENODetails.grConDocumentProof.DataSource = dtinner.DefaultView

                    dtinner.Dispose()

                End If

                dtinner = Nothing

            ElseIf gblSettings(16) = mRelSegCode Then

                ' In this segment, the general info is left-joined with the ODIN branch table and
                ' keyed by the quoted client code; a bank grid follows.
                dttable = Nothing

                strQuery = String.Empty

                ' The first two columns carry aliases with spaces and a slash in them, and the
                ' fill code below reads neither.
                strQuery += "select ODIN_BRANCH_CODE as 'Authorisation States',"
                strQuery += "RG_CHOICE_CLIENT as 'ODIN/D-mat',"
                strQuery += "RG_PASTACTION,RG_OTHER_SUB_BROKER,RG_SEBI_REG,"
                strQuery += "RG_OFF_ADDR,RG_PHONE_NO,RG_FAX_NO,RG_WEBSITE,"
                strQuery += "RG_OTHER_ST_BROKER,RG_OTHER_BROKER,RG_OTHER_EXCHANGE,Rg_Other_Exchdisdet,"
                strQuery += "RG_TRADING_TYPE,RG_YEARS,RG_VERBAL_OR_WRITTEN,"
                strQuery += "RG_TARIFF_PLAN,RG_OTHER_HUF_NAME,RG_POA_AUTO_PLEDGE,"
                strQuery += "RG_POA_STAMP,RG_DIS_BOKLET_WITH_POA,RG_TRADING_PLATFORM,"
                strQuery += "RG_OTHER_DEP_SCHEME,FOR_OTHER,RG_REF_NO,RMCODE,"
                strQuery += "RG_THIRD_PARTY_PAN,RG_DPAMC_TYPE,RG_DPAMC_FREQUENCY,"
                strQuery += "RG_UCC_CATEGORY,RG_LOCAL_VAT_NO,RG_LOCAL_VAT_DATE,RG_LOCAL_VAT_REGSTATE,"
                strQuery += "RG_CENTRAL_REGNO,RG_CENTRAL_DATE,"
                strQuery += "CUSTO_REG_NO,CUSTO_DATE,CUSTO_REG_NO_STATE,"
                strQuery += "RG_VAT_LOCAL_REGNO,rg_vat_local_date,rg_vat_local_regstate,"
                strQuery += "RG_VAT_OTHER_REGNO,RG_VAT_OTHER_DATE,"
                strQuery += "RG_OTHER_EXCHREGNO,RG_OTHER_AUTHPER,RG_INVEST_EREPORT,"
                strQuery += "RG_DIN_NO,RG_DP_NO,"
                strQuery += "RG_OTHER_EXCH_U_NATURE1,RG_FIRST_TIME_CONSENT,"
                strQuery += "RG_OTHER_EXCH_U_NATURE2,RG_SECOND_TIME_CONSENT,"
                strQuery += "EmployeeCode,ServiceBranch,DealerCode,ODINPRODUCT,"
                strQuery += "rg_thirdpartyauth,rg_thirdpartyname,"
                strQuery += "rg_thirdpartymobile,rg_thirdpartyphone,"
                strQuery += "rg_thirdpartyrelation,"
                strQuery += "DalveZoGenInfo.clientcode,"
                strQuery += "DalveZoGenInfo.dattimestamp "
                strQuery += "from " & FIN_USERRO & "userrodetails_usrrelgare DalveZoGenInfo" & vbCrLf
                strQuery += "left outer join " & FIN_USERRO & "userrodetails_dalveZoOdinbranch DalveZoOdin" & vbCrLf
                strQuery += "on DalveZoGenInfo.clientcode = DalveZoOdin.clientcode" & vbCrLf
                strQuery += "where 1 = 1"
                strQuery = strQuery & " and DalveZoGenInfo.clientcode='" & mnpcommonclientnumber & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then
                        ' Nearly every value is trimmed, and combo and lookup editors get the same
                        ' value as both EditValue and Text.
                        loUsrDalveZoDet.ccboRgPastAction.EditValue = dttable.Rows(0)("RG_PASTACTION").ToString().Trim()
                        loUsrDalveZoDet.ccboRgPastAction.Text = dttable.Rows(0)("RG_PASTACTION").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherSubBrok.Text = dttable.Rows(0)("RG_OTHER_SUB_BROKER").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgSebiRegNo.Text = dttable.Rows(0)("RG_SEBI_REG").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOffAdd.Text = dttable.Rows(0)("RG_OFF_ADDR").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgPhoneNo.Text = dttable.Rows(0)("RG_PHONE_NO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgFaxNo.Text = dttable.Rows(0)("RG_FAX_NO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgWebsite.Text = dttable.Rows(0)("RG_WEBSITE").ToString().Trim()

                        loUsrDalveZoDet.cTxtOtherStBroker.Text = dttable.Rows(0)("RG_OTHER_ST_BROKER").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgSubBrokName.Text = dttable.Rows(0)("RG_OTHER_BROKER").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherExchange.Text = dttable.Rows(0)("RG_OTHER_EXCHANGE").ToString().Trim()
                        loUsrDalveZoDet.cTxtrgotherDisputeDet.Text = dttable.Rows(0)("Rg_Other_Exchdisdet").ToString().Trim()

                        loUsrDalveZoDet.leRgTradingType.EditValue = dttable.Rows(0)("RG_TRADING_TYPE").ToString().Trim()

                        ' The trading type's display text is derived: "OTHERS" shows as "DEALER",
                        ' and every other value, including blank, shows as "AGENT". EditValue
                        ' keeps the stored value.
                        loUsrDalveZoDet.leRgTradingType.Text = IIf(dttable.Rows(0)("RG_TRADING_TYPE").ToString().Trim() = "OTHERS", "DEALER", "AGENT")
                        loUsrDalveZoDet.ccboRgNoofYears.EditValue = dttable.Rows(0)("RG_YEARS").ToString().Trim()
                        loUsrDalveZoDet.ccboRgNoofYears.Text = dttable.Rows(0)("RG_YEARS").ToString().Trim()
                        loUsrDalveZoDet.ccboRgVerabalOrder.EditValue = dttable.Rows(0)("RG_VERBAL_OR_WRITTEN").ToString().Trim()

                        loUsrDalveZoDet.ccboRgVerabalOrder.Text = dttable.Rows(0)("RG_VERBAL_OR_WRITTEN").ToString().Trim()

                        loUsrDalveZoDet.leRgTariffPlan.EditValue = dttable.Rows(0)("RG_TARIFF_PLAN").ToString().Trim()
                        loUsrDalveZoDet.leRgTariffPlan.Text = dttable.Rows(0)("RG_TARIFF_PLAN").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherHUFName.Text = dttable.Rows(0)("RG_OTHER_HUF_NAME").ToString().Trim()
                        loUsrDalveZoDet.ccboRgAutoPledge.EditValue = dttable.Rows(0)("RG_POA_AUTO_PLEDGE").ToString().Trim()
                        loUsrDalveZoDet.ccboRgAutoPledge.Text = dttable.Rows(0)("RG_POA_AUTO_PLEDGE").ToString().Trim()
                        loUsrDalveZoDet.nTxtRgPoaStamp.Text = dttable.Rows(0)("RG_POA_STAMP").ToString().Trim()
                        loUsrDalveZoDet.ccboRgDisBookletPoa.EditValue = dttable.Rows(0)("RG_DIS_BOKLET_WITH_POA").ToString().Trim()
                        loUsrDalveZoDet.ccboRgDisBookletPoa.Text = dttable.Rows(0)("RG_DIS_BOKLET_WITH_POA").ToString().Trim()
                        loUsrDalveZoDet.ccboRgElectric.EditValue = dttable.Rows(0)("RG_TRADING_PLATFORM").ToString().Trim()
                        loUsrDalveZoDet.ccboRgElectric.Text = dttable.Rows(0)("RG_TRADING_PLATFORM").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherDPScheme.Text = dttable.Rows(0)("RG_OTHER_DEP_SCHEME").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherDesc.Text = dttable.Rows(0)("FOR_OTHER").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherRefNo.Text = dttable.Rows(0)("RG_REF_NO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherRmcode.Text = dttable.Rows(0)("RMCODE").ToString().Trim()
                        loUsrDalveZoDet.ctxtRgThirdPartyPan.Text = dttable.Rows(0)("RG_THIRD_PARTY_PAN").ToString().Trim()
                        loUsrDalveZoDet.ccboRgrDPAMCType.Text = dttable.Rows(0)("RG_DPAMC_TYPE").ToString().Trim()
                        loUsrDalveZoDet.ctxtRgDPAMCFrequency.Text = dttable.Rows(0)("RG_DPAMC_FREQUENCY").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherUccCat.Text = dttable.Rows(0)("RG_UCC_CATEGORY").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgLocalSaleReg.Text = dttable.Rows(0)("RG_LOCAL_VAT_NO").ToString().Trim()
                        ' Every optional date column follows one rule: DBNull blanks the editor's
                        ' text, and anything else goes through CDate into its DateTime. CDate
                        ' throws on a string that is not a date, which ends the method in the
                        ' Catch.
                        If Not IsDBNull(dttable.Rows(0)("RG_LOCAL_VAT_DATE")) Then
                            loUsrDalveZoDet.dtRgLocalTax.DateTime = CDate(dttable.Rows(0)("RG_LOCAL_VAT_DATE"))
                        Else
                            loUsrDalveZoDet.dtRgLocalTax.Text = ""
                        End If
                        loUsrDalveZoDet.cTxtRgLocalSaleState.Text = dttable.Rows(0)("RG_LOCAL_VAT_REGSTATE").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgCentralRegNo.Text = dttable.Rows(0)("RG_CENTRAL_REGNO").ToString().Trim()
                        If Not IsDBNull(dttable.Rows(0)("RG_CENTRAL_DATE")) Then
                            loUsrDalveZoDet.ddpRgCentralTax.DateTime = CDate(dttable.Rows(0)("RG_CENTRAL_DATE"))
                        Else
                            loUsrDalveZoDet.ddpRgCentralTax.Text = ""
                        End If

                        loUsrDalveZoDet.cTxtRgSalesOthrRegNo.Text = dttable.Rows(0)("CUSTO_REG_NO").ToString().Trim()
                        If Not IsDBNull(dttable.Rows(0)("CUSTO_DATE")) Then
                            loUsrDalveZoDet.ddpRgOtherTax.DateTime = CDate(dttable.Rows(0)("CUSTO_DATE"))
                        Else
                            loUsrDalveZoDet.ddpRgOtherTax.Text = ""
                        End If
                        loUsrDalveZoDet.cTxtRgSalesOthRegState.Text = dttable.Rows(0)("CUSTO_REG_NO_STATE").ToString().Trim()

                        loUsrDalveZoDet.cTxtRgVatLocalRegno.Text = dttable.Rows(0)("RG_VAT_LOCAL_REGNO").ToString().Trim()
                        If Not IsDBNull(dttable.Rows(0)("rg_vat_local_date")) Then
                            loUsrDalveZoDet.ddpRgLocalVat.DateTime = CDate(dttable.Rows(0)("rg_vat_local_date"))
                        Else
                            loUsrDalveZoDet.ddpRgLocalVat.Text = ""
                        End If
                        loUsrDalveZoDet.cTxtvatLocalRegState.Text = dttable.Rows(0)("rg_vat_local_regstate").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgVatOtherRegNo.Text = dttable.Rows(0)("RG_VAT_OTHER_REGNO").ToString().Trim()
                        If Not IsDBNull(dttable.Rows(0)("RG_VAT_OTHER_DATE")) Then
                            loUsrDalveZoDet.ddpRgOtherVat.DateTime = CDate(dttable.Rows(0)("RG_VAT_OTHER_DATE"))
                        Else
                            loUsrDalveZoDet.ddpRgOtherVat.Text = ""
                        End If
                        loUsrDalveZoDet.cTxtRgVATotherRegState.Text = dttable.Rows(0)("RG_VAT_OTHER_REGNO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgotherExchRegNo.Text = dttable.Rows(0)("RG_OTHER_EXCHREGNO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgotherAuthPer.Text = dttable.Rows(0)("RG_OTHER_AUTHPER").ToString().Trim()
                        loUsrDalveZoDet.ccboRgReceiveMail.Text = dttable.Rows(0)("RG_INVEST_EREPORT").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherDINNo.Text = dttable.Rows(0)("RG_DIN_NO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherDPINNo.Text = dttable.Rows(0)("RG_DP_NO").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgExchNat1.Text = dttable.Rows(0)("RG_OTHER_EXCH_U_NATURE1").ToString().Trim()
                        If Not IsDBNull(dttable.Rows(0)("RG_FIRST_TIME_CONSENT")) Then
                            loUsrDalveZoDet.ddpRgConsent1.DateTime = CDate(dttable.Rows(0)("RG_FIRST_TIME_CONSENT"))
                        Else
                            loUsrDalveZoDet.ddpRgConsent1.Text = ""
                        End If
                        loUsrDalveZoDet.cTxtRgExchange2.Text = dttable.Rows(0)("RG_OTHER_EXCH_U_NATURE2").ToString().Trim()
                        If Not IsDBNull(dttable.Rows(0)("RG_SECOND_TIME_CONSENT")) Then
                            loUsrDalveZoDet.ddpConsent2.DateTime = CDate(dttable.Rows(0)("RG_SECOND_TIME_CONSENT"))
                        Else
                            loUsrDalveZoDet.ddpConsent2.Text = ""
                        End If
                        loUsrDalveZoDet.cTxtRgOtherEmpCode.Text = dttable.Rows(0)("EmployeeCode").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgServiceBranch.Text = dttable.Rows(0)("ServiceBranch").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgDealercode2.Text = dttable.Rows(0)("DealerCode").ToString().Trim()
                        loUsrDalveZoDet.leRgODINProduct.EditValue = dttable.Rows(0)("ODINPRODUCT").ToString().Trim()
                        loUsrDalveZoDet.leRgODINProduct.Text = dttable.Rows(0)("ODINPRODUCT").ToString().Trim()

                        ' Third-party authorisation is ticked only for "Y"; every other value,
                        ' including blank, unticks it.
                        loUsrDalveZoDet.chkrgThirdPartyAuth.CheckState = IIf(dttable.Rows(0)("rg_thirdpartyauth").ToString().Trim() = "Y", CheckState.Checked, CheckState.Unchecked)
                        loUsrDalveZoDet.ctxtRgThirdPartyName.Text = dttable.Rows(0)("rg_thirdpartyname").ToString().Trim()
                        loUsrDalveZoDet.ctxtRgThirdPartyMobile.Text = dttable.Rows(0)("rg_thirdpartymobile").ToString().Trim()
                        loUsrDalveZoDet.ctxtRgThirdPartyPhone.Text = dttable.Rows(0)("rg_thirdpartyphone").ToString().Trim()
                        loUsrDalveZoDet.ctxtThirdPartyRelation.Text = dttable.Rows(0)("rg_thirdpartyrelation").ToString().Trim()
                        loUsrDalveZoDet.ctxtRgThirdPartyPan.Text = dttable.Rows(0)("RG_THIRD_PARTY_PAN").ToString().Trim()
                        loUsrDalveZoDet.cTxtRgOtherRmcode.Text = dttable.Rows(0)("RMCODE").ToString().Trim()
                    End If
                    dttable.Dispose()
                End If

                dttable = Nothing

                ' Loads the client's bank rows with the bank and branch names joined in. The inner
                ' joins drop any bank row whose bank or branch code has no match in the master
                ' tables.
                strQuery = String.Empty

                ' SL No is 'RAND_' followed by 40 digits: the rand() text is padded with 40 zeros,
                ' and substring from position 3 drops its leading "0.". A rand() of 0.25 gives
                ' 'RAND_25' followed by 38 zeros. SQL Server evaluates an unseeded rand() once per
                ' query, so every row of one load gets the same value.
                strQuery += "select 'RAND_'+ substring(cast(rand() as varchar(40)) + replicate('0',40),3,40) as [SL No]," & _
                            "bank3.bank_name as 'Bank Name'," & _
                            "branch3.Branch_Description as BranchNAme,"
                strQuery += "usr.MICR_code," & _
                            "usr.bank_id 'Bank Key'," & _
                            "UCC_set_Off 'Capital Gain Set Off'," & _
                            "UCC_default_bank_BR as 'Default Bank/Branch'," & _
                            "account_no as 'Bank A/C Number'," & _
                            "AcHolder_Name,AccountPurpose," & _
                            "CheqPrinting,NEFTUTRMICR1,NEFTUTRIFSC1,AccountType" & vbCrLf
                strQuery += "from " & FIN_USERRO & "userrodetails_usrdalveZoBank  UserBank " & vbCrLf & _
                            "INNER JOIN " & FIN_MASTER & "Tbl_Master_bank Bank3 on userBank.bank_id=bank3.bank_code " & vbCrLf
                strQuery += "INNER JOIN " & FIN_MASTER & "Tbl_master_branch branch3 on UserBank.bank_branch = branch3.branch_code " & vbCrLf
                ' The client code here is Count, compared unquoted.
                strQuery += "where userbank.clientcode=" & Count

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                ' With rows, the result is bound and disposed; with none, the grid structure comes
                ' from the UTI bank layout name.
                If dttable.Rows.Count > 0 Then
                    loUsrDalveZoDet.grconRgrBankDetails.DataSource = dttable.DefaultView
                    dttable.Dispose()
                Else

                    Call SetGridStructure("closingnpclient.COL_DM_Client_UTI_Bankdetails")

                End If

                If bln_DBVar = False Then
                    loUsrDalveZoDet.grvwRgrBankDetails.OptionsBehavior.Editable = False
                Else
                    loUsrDalveZoDet.grvwRgrBankDetails.OptionsBehavior.Editable = True
                End If

            ElseIf gblSettings(16) = mStockSEg Then

                dttable = Nothing

                strQuery = String.Empty

                ' Schemecode is the constant '2001' produced by the query itself, not a stored
                ' column. Rows are keyed by the unquoted mnpcommonclientnumber, and only the first
                ' row is read.
                strQuery += "select '2001' as Schemecode,ProxyRefNo, "
                strQuery += "usrgen.Proxyname,Proxyrelation,Proxygender,proxypan, "
                strQuery += "proxycontact,proxydob, "
                strQuery += "proxyadd1,proxyadd2,proxyadd3,proxystate,proxycity,proxycountry,proxypin,"
                strQuery += "Promotionalsms,MarginTrading,Stockkaf,stockkrastatus,stockkradate,holdingtype,holding2name,holding2PAN,"
                strQuery += "holding3name,holding3pan"
                strQuery += ",nricategory "
                strQuery += "from " & FIN_MASTER & "Specdetails_DLMNTPRNT_StockRel userstockgen" & vbCrLf
                strQuery += "where userstockgen.clientcode = " & mnpcommonclientnumber

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then

                        loUsrStockHolding.cTxtSchemeCode.Text = dttable.Rows(0).Item("Schemecode").ToString().Trim()
                        loUsrStockHolding.ctxtproxyrefno.Text = dttable.Rows(0).Item("ProxyRefNo").ToString().Trim()
                        loUsrStockHolding.ctxtproxyname.Text = dttable.Rows(0).Item("proxyname").ToString().Trim()
                        loUsrStockHolding.ctxtProxyrelation.Text = dttable.Rows(0).Item("Proxyrelation").ToString().Trim()
                        loUsrStockHolding.leproxygender.EditValue = dttable.Rows(0).Item("Proxygender").ToString().Trim()
                        loUsrStockHolding.ctxtproxypan.Text = dttable.Rows(0).Item("proxypan").ToString().Trim()
                        loUsrStockHolding.ctxtproxycontact.Text = dttable.Rows(0).Item("proxycontact").ToString().Trim()
                        ' The proxy date of birth is assigned to EditValue as a trimmed string, so
                        ' a DBNull becomes an empty string; the KRA date below works the same way.
                        loUsrStockHolding.ddproxydob.EditValue = dttable.Rows(0).Item("proxydob").ToString().Trim()
                        loUsrStockHolding.ctxtproxyadd1.Text = dttable.Rows(0).Item("proxyadd1").ToString().Trim()
                        loUsrStockHolding.ctxtproxyadd2.Text = dttable.Rows(0).Item("proxyadd2").ToString().Trim()
                        loUsrStockHolding.ctxtproxyadd3.Text = dttable.Rows(0).Item("proxyadd3").ToString().Trim()
                        loUsrStockHolding.leproxystate.EditValue = dttable.Rows(0).Item("proxystate").ToString().Trim()
                        loUsrStockHolding.leproxystate.Text = dttable.Rows(0).Item("proxystate").ToString().Trim()
                        loUsrStockHolding.ctxtproxycity.Text = dttable.Rows(0).Item("proxycity").ToString().Trim()
                        loUsrStockHolding.ctxtproxycountry.Text = dttable.Rows(0).Item("proxycountry").ToString().Trim()
                        loUsrStockHolding.ctxtproxypin.Text = dttable.Rows(0).Item("proxypin").ToString().Trim()

                        ' Promotional SMS and margin trading are each set in both directions,
                        ' checked only for "Y".
                        If dttable.Rows(0).Item("Promotionalsms").ToString().Trim() = "Y" Then
                            loUsrStockHolding.chkPromotionalsms.Checked = True
                        Else
                            loUsrStockHolding.chkPromotionalsms.Checked = False
                        End If

                        If dttable.Rows(0).Item("MarginTrading").ToString().Trim() = "Y" Then
                            loUsrStockHolding.chkMarginTrading.Checked = True
                        Else
                            loUsrStockHolding.chkMarginTrading.Checked = False
                        End If

                        loUsrStockHolding.lestockkaf.EditValue = dttable.Rows(0).Item("Stockkaf").ToString().Trim()
                        loUsrStockHolding.lestockkaf.Text = dttable.Rows(0).Item("Stockkaf").ToString().Trim()

                        loUsrStockHolding.lestockkrastatus.EditValue = dttable.Rows(0).Item("stockkrastatus").ToString().Trim()
                        loUsrStockHolding.lestockkrastatus.Text = dttable.Rows(0).Item("stockkrastatus").ToString().Trim()

                        loUsrStockHolding.ddpstockkradate.EditValue = dttable.Rows(0).Item("stockkradate").ToString().Trim()
                        loUsrStockHolding.lestockholdingtype.EditValue = dttable.Rows(0).Item("holdingtype").ToString().Trim()
                        loUsrStockHolding.lestockholdingtype.Text = dttable.Rows(0).Item("holdingtype").ToString().Trim()

                        loUsrStockHolding.ctxtmfclientname2.Text = dttable.Rows(0).Item("holding2name").ToString().Trim()
                        loUsrStockHolding.ctxtmfclientname3.Text = dttable.Rows(0).Item("holding3name").ToString().Trim()

                        loUsrStockHolding.ctxtmfclientpan2.Text = dttable.Rows(0).Item("holding2pan").ToString().Trim()
                        loUsrStockHolding.ctxtmfclientpan3.Text = dttable.Rows(0).Item("holding3pan").ToString().Trim()

                        loUsrStockHolding.leStockNriCategory.EditValue = dttable.Rows(0).Item("nricategory").ToString().Trim()
                        loUsrStockHolding.leStockNriCategory.Text = dttable.Rows(0).Item("nricategory").ToString().Trim()

                    End If
                    dttable.Dispose()
                End If

                dttable = Nothing

                strQuery = String.Empty

                ' Reads the client's cheque rows, which are characteristics with field code 153. A
                ' CharNumber1 of '0' comes back as an empty amount.
                strQuery += "select left(ltrim(rtrim(CharAcDefault)),30) as BankAccountDefault,right(CharAcName,10) as BankAccountCode,"
                strQuery += "rtrim(CharFirstName) as BankAccountDescription,CharSecondName,PayPolicy,rtrim(CharChequeNo) as ChequeNumber,"
                strQuery += "ChequeDate,case when CharNumber1 <> '0' THEN CharNumber1 else '' END as Chequeamount,charbank,SeriesCode,"
                strQuery += "ChkMultiControl "
                strQuery += "from exchangeinterface.dbo.changecharacteristics Charval "
                strQuery += "where fieldcode in(153)"
                strQuery = strQuery & " and RefCode2 = '" & Count & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then

                        ' The data source is cleared before the two SetRepoGridLookupEdit calls
                        ' and rebound after them. The firm name comes from
                        ' leldfirmname.EditValue.ToString(), so an EditValue of Nothing throws
                        ' here and ends the method in the Catch.
                        loUsrStockHolding.GrconBankChgDet.DataSource = Nothing

                        SetRepoGridLookupEdit("StockBankChgDet", (loUsrLDDetails.leldfirmname.EditValue).ToString().Trim(), "", "")

                        SetRepoGridLookupEdit("And LDIntBrkName = '", (loUsrLDDetails.leldfirmname.EditValue).ToString().Trim(), "", "")

                        dttable.TableName = "CreationRejectionDetails"
                        loUsrStockHolding.GrconBankChgDet.DataSource = dttable.DefaultView

                        ' ChkMultiControl on the first row picks the mode. Multi-cheque mode only
                        ' ticks the box. Single-cheque mode fills the charge fields from the grid
                        ' and then the header fields from a second query.
                        If dttable.Rows(0).Item("ChkMultiControl").ToString().Trim() = "Y" Then
                            loUsrStockHolding.chkMultipleCheck.Checked = True
                        Else

                            ' Charges are read from grid rows 0, 1 and 3 of ChequeAmount; row 2 is
                            ' not read. Val turns a blank into 0, and CLng rounds to the nearest
                            ' whole number, so "1500.75" gives 1501 and "" gives 0.
                            loUsrStockHolding.acopeningcharges = CLng(Val(Convert.ToString(loUsrStockHolding.GrVwBankChgDet.GetRowCellValue(0, "ChequeAmount"))))
                            loUsrStockHolding.totalmarginamount = CLng(Val(Convert.ToString(loUsrStockHolding.GrVwBankChgDet.GetRowCellValue(1, "ChequeAmount"))))
                            loUsrStockHolding.stampdutycharges = CLng(Val(Convert.ToString(loUsrStockHolding.GrVwBankChgDet.GetRowCellValue(3, "ChequeAmount"))))

                            loUsrStockHolding.chkMultipleCheck.Checked = False

                            ' SettotalOnFormLoad runs only after all three charge fields have been
                            ' set.
                            SettotalOnFormLoad()

                            dttable = Nothing

                            strQuery = String.Empty

                            ' Re-queries the same cheque rows, adding DrawnonBank and an empty
                            ' DepositBankCode, sorted by the fifth column, SeriesCode, in
                            ' descending order. The row with the highest series code therefore
                            ' supplies the header fields, and blank or NULL series codes sort
                            ' last.
                            strQuery += "select left(ltrim(rtrim(CharAcDefault)),30) as BankAccountDefault,"
                            strQuery += "right(CharAcName,10) as BankAccountCode,"
                            strQuery += "rtrim(CharFirstName) as BankAccountDescription,CharSecondName,"
                            strQuery += "SeriesCode,PayPolicy,rtrim(CharChequeNo) as ChequeNumber,"
                            strQuery += "ChequeDate,case when CharNumber1 <> '0' THEN CharNumber1 else '' END as ChequeAmount,"
                            strQuery += "charbank,charbank as DrawnonBank,'' as DepositBankCode "
                            strQuery += "from exchangeinterface.dbo.changecharacteristics Charval "
                            strQuery = strQuery & "where RefCode2='" & Count & "' and fieldcode in(153) order by 5 desc"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dttable.Rows.Count > 0 Then
                                ' The total box is cleared here and refilled by the sum query
                                ' below. CStr on a DBNull column such as the cheque number or date
                                ' throws, which ends the method in the Catch.
                                loUsrStockHolding.ctxttotalchqamount.Text = ""
                                loUsrStockHolding.lestockBankname.EditValue = dttable.Rows(0).Item("charbank")
                                loUsrStockHolding.lestockBankname.Text = CStr(dttable.Rows(0).Item("DrawnonBank"))
                                loUsrStockHolding.ctxtChequeNumber.Text = CStr(dttable.Rows(0).Item("ChequeNumber"))
                                loUsrStockHolding.ddpChequeDate.Text = CStr(dttable.Rows(0).Item("ChequeDate"))
                                loUsrStockHolding.ctxtBankAccNumber.EditValue = dttable.Rows(0).Item("BankAccountCode")
                                loUsrStockHolding.ctxtBankAccNumber.Text = CStr(dttable.Rows(0).Item("BankAccountCode"))

                                ' The series and deposit bank codes are written only when the
                                ' series code is non-empty. DepositBankCode is always the literal
                                ' '' from the query, so that box becomes blank.
                                If dttable.Rows(0).Item("SeriesCode").ToString().Trim() <> "" Then
                                    loUsrStockHolding.ctxtSeriesCode.Text = CStr(dttable.Rows(0).Item("SeriesCode"))
                                    loUsrStockHolding.ctxtDepositBankCode.Text = CStr(dttable.Rows(0).Item("DepositBankCode"))
                                End If

                                dttable.Dispose()
                            End If

                            dttable = Nothing

                            strQuery = String.Empty

                            ' Sums CharNumber1 cast to money. GROUP BY RefCode2 gives one row when
                            ' any cheque row exists and none otherwise, in which case the total
                            ' stays blank. For example, "1000" and "250.50" sum to 1250.50.
                            strQuery += "select sum(cast(CharNumber1 as money)) as ChequeAmount from exchangeinterface.dbo.changecharacteristics Charval "
                            strQuery += "where fieldcode in(153)"
                            strQuery = strQuery & " and RefCode2 = '" & Count & "'"
                            strQuery += " group by RefCode2"

                            If gblEncryption = 1 Then
                                gblRandomKey = CStr(Rnd())
                                strQuery = strQuery & "~*" & gblRandomKey
                                Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                            End If

                            dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                            If dttable.Rows.Count > 0 Then
                                loUsrStockHolding.ctxttotalchqamount.Text = CStr(dttable.Rows(0).Item("ChequeAmount"))
                                dttable.Dispose()
                            End If

                            ' In single-cheque mode, every column of the cheque grid is made
                            ' read-only, separately from the view-level Editable switch below.
                            Dim ncol As Int32 = loUsrStockHolding.GrVwBankChgDet.Columns.Count - 1

                            For MCol As Integer = 0 To ncol
                                loUsrStockHolding.GrVwBankChgDet.Columns(MCol).OptionsColumn.ReadOnly = True
                            Next

                        End If

                    Else
                        ' Without cheque rows, SetStockHoldetails is called instead of binding.
                        SetStockHoldetails()

                    End If
                    ' dttable now holds the last table assigned. In single-cheque mode that is the
                    ' sum result, not the table bound to the grid.
                    dttable.Dispose()
                End If

                If bln_DBVar = False Then
                    loUsrStockHolding.GrVwBankChgDet.OptionsBehavior.Editable = False
                Else
                    loUsrStockHolding.GrVwBankChgDet.OptionsBehavior.Editable = True
                End If

            End If

            ' The JV panel loads for any segment whenever gblJV is "Y".
            If gblJV = "Y" Then

                ' Returns from the method, skipping the whole JV load, only when the clear-JV box
                ' is unchecked, an edit status is set, and bln_DBVar is False; all three must
                ' hold.
                If loUsrJVDetails.chkclearjvdetails.CheckState = CheckState.Unchecked And mClientEditStatus <> "" And bln_DBVar = False Then
                    Exit Sub
                End If

                dttable = Nothing

                strQuery = String.Empty

                ' The first row with field code 731 supplies the scheme description, amount,
                ' narration and series.
                strQuery += "select clientcode,SrcValue as SchemeDescription,VelnedexJVamt,VelnedexJVNarration,VelnedexJVSeries from Exchangeinterface..ChangeCharacteristics "
                strQuery += " where fieldcode in (731)"
                strQuery = strQuery & " and RefCode2 = '" & Count & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If dttable.Rows.Count > 0 Then
                    loUsrJVDetails.geSchemeDescription.Text = dttable.Rows(0).Item("SchemeDescription").ToString()
                    loUsrJVDetails.geSchemeDescription.EditValue = dttable.Rows(0).Item("SchemeDescription").ToString()
                    loUsrJVDetails.ntxtJrgjvAmt.Text = dttable.Rows(0).Item("VelnedexJVamt").ToString()
                    loUsrJVDetails.mnoVelnedexJvNarration.Text = dttable.Rows(0).Item("VelnedexJVNarration").ToString()
                    loUsrJVDetails.cboVelnedexJVSeries.Text = dttable.Rows(0).Item("VelnedexJVSeries").ToString()
                    dttable.Dispose()
                End If

                dttable = Nothing

                strQuery = String.Empty

                ' The firm list is every distinct non-empty srcccode in the table, with no client
                ' filter, and its first column gets the Rpbtn_FirmExchg1 button editor.
                strQuery += "select distinct srcccode as Firms from Exchangeinterface..ChangeCharacteristics "
                strQuery += " where Srcccode <> ''"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then

                        loUsrJVDetails.grConJVfirmexch.DataSource = dttable.DefaultView

                        loUsrJVDetails.grVwJVfirmexch.Columns(0).ColumnEdit = Rpbtn_FirmExchg1

                    End If
                    dttable.Dispose()

                End If

                dttable = Nothing

                strQuery = String.Empty

                ' Six aliases of the characteristics table, each limited to one field code, are
                ' joined on RefCode2 and RefCodeFirm. This yields one row per firm that has all
                ' six codes for this client; a firm missing any one of them produces no row.
                ' clientcode takes changeclientcode for one literal srcccode value, and srcccode
                ' otherwise.
                strQuery += "select case when CC.srcccode = '0000000000' then CC.changeclientcode else CC.srcccode end as clientcode,CC.SrcCcode as FirmNumber,CC.SrcValue as VelnedexJVExchanged, " & _
                            "CC.ChangeClientcode,SL.SrcValue as ClSideExch, ES.SrcValue as ClSource, ET.SrcValue as ClSett, EQ.SrcValue as ClSettInt, EA.SrcValue as Acnature1 from Exchangeinterface..ChangeCharacteristics CC, Exchangeinterface..ChangeCharacteristics SL, Exchangeinterface..Changecharacteristics ES, Exchangeinterface..Changecharacteristics ET, Exchangeinterface..Changecharacteristics EQ, Exchangeinterface..Changecharacteristics EA"

                strQuery += " where CC.fieldcode in (758) and SL.fieldcode in (764) and ES.fieldcode in (756) and ET.fieldcode in (757) and EQ.fieldcode in (761) and EA.fieldcode in (744)" & _
                            " and CC.RefCode2 = SL.RefCode2 and SL.RefCode2 = ES.RefCode2 and ES.RefCode2 = ET.RefCode2 and ET.RefCode2 = EQ.RefCode2 and SL.RefCode2 = EA.RefCode2" & _
                            " and SL.RefCodeFirm = CC.RefCodeFirm and CC.RefCodeFirm = ES.RefCodeFirm and ES.RefCodeFirm = ET.RefCodeFirm and ET.RefCodeFirm = EQ.RefCodeFirm and EQ.RefCodeFirm = EA.RefCodeFirm"

                strQuery += " and CC.RefCode2 = " & mnpcommonclientnumber

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If Not (dttable Is Nothing) Then

                    If dttable.Rows.Count > 0 Then
                        Dim M As Integer
                        Dim FirmRow As Integer

                        For M = 0 To dttable.Rows.Count - 1

                            ' Finds each firm by the FirmNumber field. A found firm is ticked in
                            ' Select and gets its exchange value, with the view made editable only
                            ' for those two writes and then locked again. Firms not present in the
                            ' grid are skipped.
                            FirmRow = loUsrJVDetails.grVwJVfirmexch.LocateByValue("FirmNumber", dttable.Rows(M).Item("FirmNumber").ToString().Trim())
                            If FirmRow >= 0 Then

                                With loUsrJVDetails.grVwJVfirmexch
                                    .OptionsBehavior.Editable = True
                                    .SetRowCellValue(FirmRow, loUsrJVDetails.grVwJVfirmexch.Columns("Select"), 1)
                                    .SetRowCellValue(FirmRow, loUsrJVDetails.grVwJVfirmexch.Columns("VelnedexJVExchanged"), dttable.Rows(M).Item("VelnedexJVExchanged").ToString())
                                    .OptionsBehavior.Editable = False
                                End With

                            End If
                        Next

                        ' The exchange and firm combos take the values of the first joined row.
                        loUsrJVDetails.cboVelnedexJVExchange.Text = dttable.Rows(0).Item("VelnedexJVExchanged").ToString()
                        loUsrJVDetails.cboVelnedexFirmNumber.Text = dttable.Rows(0).Item("FirmNumber").ToString()

                    End If
                    dttable.Dispose()

                End If

                dttable = Nothing

                strQuery = String.Empty

                ' Fills the JV bank grid from the client's field-code-153 rows, binding through
                ' the view's GridControl. With no rows, the grid structure is set and the Remark
                ' cell is blanked on the first three rows.
                strQuery += "select left(ltrim(rtrim(CharAcDefault)),30) as BankAccountDefault,right(CharAcName,10) as BankAccountCode,"
                strQuery += "rtrim(CharFirstName) as BankAccountDescription,CharSecondName,SeriesCode,PayPolicy,"
                strQuery += "rtrim(CharChequeNo) as ChequeNumber,"
                strQuery += "ChequeDate,"
                strQuery += "case when CharNumber1 <> '0' THEN CharNumber1 else '' END as ChequeAmount,charbank "
                strQuery += "from exchangeinterface.dbo.changecharacteristics Charval "
                strQuery += "where fieldcode in(153)"
                strQuery = strQuery & " and RefCode2='" & Count & "'"

                If gblEncryption = 1 Then
                    gblRandomKey = CStr(Rnd())
                    strQuery = strQuery & "~*" & gblRandomKey
                    Logger.WriteLog(LogCategory.Debug, "SQL to encrypt: " & strQuery)
                    strQuery = CommonCryptoEngine.EncryptSql(strQuery, PASSKEY)
                End If

                dttable = DBEngine.GetDataTable(strQuery, strConnectionString, strDataSource, strServerNames(0), Merr, gblEncryption)

                If dttable.Rows.Count > 0 Then

                    loUsrJVDetails.grVwVelnedexBankDetails.GridControl.DataSource = dttable.DefaultView
                    dttable.Dispose()

                Else

                    Call SetGridStructure("closingnpclient.COL_DM_Client_UTI_Bankdetails")

                    With loUsrJVDetails.grVwVelnedexBankDetails
                        .SetRowCellValue(0, "Remark", "")
                        .SetRowCellValue(1, "Remark", "")
                        .SetRowCellValue(2, "Remark", "")
                    End With

                End If

                dttable = Nothing

            End If

        Catch ex As Exception
            ' Any exception from any step lands here. Controls filled before it keep their values,
            ' and the steps after it do not run.
            ErrorHandler(ex, Nothing)
        End Try

    End Sub
End Class
