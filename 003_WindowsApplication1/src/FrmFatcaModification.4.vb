' Loads the stored FATCA and CRS details for one unit reference and copies them into the
' UsrFATCADet1 user control on this form. FillFatcaModification gets a string result from
' fasMaster.getFatcaModification and turns it into a DataTable with XmlToDatatable. It then reads
' only the first row, whose FPA_, FSH_, FTH_ and FNF_ columns each feed their own group of
' controls. Where one lookup's list depends on another value, a Fill routine refills that list
' before the dependent value is assigned, so the order of statements matters. Option Compare Text
' makes every string = comparison below case-insensitive, and every flag and code test here relies
' on that. Any exception is passed to catchHandler and not rethrown.
Option Compare Text

Imports System.Data.OleDb
Imports System.Net.Mail
Imports CCMApp.ccmEnum
Imports CCMApp.ccmFun
Imports CCMApp.ccmGlobalVar
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class FrmFatcaModification
    Inherits XtraForm

    ''' <summary>
    ''' Fills the controls from the row found for _UnitRef. Nothing is cleared first, so if the
    ''' service returns no row, the values already on the controls stay visible. A caller that needs
    ''' a blank form for a missing record has to clear the controls before calling this.
    ''' </summary>
    Private Sub FillFatcaModification(_UnitRef As String)
        Dim serr As Integer = 0
        ' A plain String, not a DataSet. It carries the service result only as far as
        ' XmlToDatatable.
        Dim dsFatcaModData As String = ""
        Dim strErrMsg As String = ""
        Try
            ' The unit number and company number come from the logged-in userInfo, and the unit
            ' reference is the only argument the caller supplies. The literal 5 and the empty
            ' strings are passed as they stand. This call is inside the Try, so a failure here
            ' goes to catchHandler before any control is touched.
            dsFatcaModData = fasMaster.getFatcaModification(userInfo.unitNo, 5, "", _UnitRef, "", "", "", "", "", userInfo.companyNo)
            ' Converts the service string into a table using the user's application path, user ID,
            ' first entry of userGroup and company number. The variable's type is inferred from
            ' XmlToDatatable's return type, and the code below uses it as a table with Rows.
            Dim dtb = XmlToDatatable(dsFatcaModData, userInfo.appPath, userInfo.userID, userInfo.userGroup(0), strErrMsg, userInfo.companyNo)
            ' A result of Nothing and a table with zero rows both skip the whole fill, leaving the
            ' controls as they were. When more than one row comes back, only Rows(0) is used and
            ' the others are ignored.
            If Not dtb Is Nothing Then
                If dtb.Rows.Count > 0 Then
                    ' Each lookup control gets two assignments: EditValue takes the stored code
                    ' and Text takes the display string. Where the row has a separate description
                    ' column, that description goes into Text; where it has none, as with the
                    ' entry source, the code is written to both. ToString on a DBNull column
                    ' yields an empty string, so a null column blanks the control instead of
                    ' failing.
                    UsrFATCADet1.leFatcaDataSource.EditValue = dtb.Rows(0)("FPA_ENTRY_SOURCE").ToString.Trim
                    UsrFATCADet1.leFatcaDataSource.Text = dtb.Rows(0)("FPA_ENTRY_SOURCE").ToString.Trim
                    ' Here Text is assigned before EditValue, the reverse of the surrounding
                    ' pairs. Both receive the same FPA_FATCA_ADDRESS_TYPE code, because no
                    ' description column is read for the address type.
                    UsrFATCADet1.leFatcaAddressType.Text = dtb.Rows(0)("FPA_FATCA_ADDRESS_TYPE").ToString.Trim
                    UsrFATCADet1.leFatcaAddressType.EditValue = dtb.Rows(0)("FPA_FATCA_ADDRESS_TYPE").ToString.Trim
                    UsrFATCADet1.ctxtFatcaPlaceofBirth.Text = dtb.Rows(0)("FPA_FATCA_POB").ToString.Trim
                    ' The country-of-birth lookup is keyed by the FPA_FATCA_CITIZENSHIP code and
                    ' displays FPA_COB_DESC. The assignment follows these column names, not the
                    ' control's name.
                    UsrFATCADet1.leFatcaCountryofBirth.EditValue = dtb.Rows(0)("FPA_FATCA_CITIZENSHIP").ToString.Trim
                    UsrFATCADet1.leFatcaCountryofBirth.Text = dtb.Rows(0)("FPA_COB_DESC").ToString.Trim
                    ' Tax residences, taxpayer IDs and ID proofs come in four numbered slots. Slot
                    ' n of each control family reads the columns ending in _n, and its description
                    ' from the column ending in DESCn, so each code stays paired with the
                    ' description of the same slot.
                    UsrFATCADet1.leFatcaTaxResidence1.EditValue = dtb.Rows(0)("FPA_FATCA_TAXRES_1").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence1.Text = dtb.Rows(0)("FPA_TAXRES_DESC1").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTaxPayID1.Text = dtb.Rows(0)("FPA_FATCA_TAX_PAYER_ID_1").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence2.EditValue = dtb.Rows(0)("FPA_FATCA_TAXRES_2").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence2.Text = dtb.Rows(0)("FPA_TAXRES_DESC2").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTaxPayID2.Text = dtb.Rows(0)("FPA_FATCA_TAX_PAYER_ID_2").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence3.EditValue = dtb.Rows(0)("FPA_FATCA_TAXRES_3").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence3.Text = dtb.Rows(0)("FPA_TAXRES_DESC3").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTaxPayID3.Text = dtb.Rows(0)("FPA_FATCA_TAX_PAYER_ID_3").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence4.EditValue = dtb.Rows(0)("FPA_FATCA_TAXRES_4").ToString.Trim
                    UsrFATCADet1.leFatcaTaxResidence4.Text = dtb.Rows(0)("FPA_TAXRES_DESC4").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTaxPayID4.Text = dtb.Rows(0)("FPA_FATCA_TAX_PAYER_ID_4").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof1.EditValue = dtb.Rows(0)("FPA_FATCA_ID_PROOF_1").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof1.Text = dtb.Rows(0)("FPA_IDPROOF_DESC1").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof2.EditValue = dtb.Rows(0)("FPA_FATCA_ID_PROOF_2").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof2.Text = dtb.Rows(0)("FPA_IDPROOF_DESC2").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof3.EditValue = dtb.Rows(0)("FPA_FATCA_ID_PROOF_3").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof3.Text = dtb.Rows(0)("FPA_IDPROOF_DESC3").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof4.EditValue = dtb.Rows(0)("FPA_FATCA_ID_PROOF_4").ToString.Trim
                    UsrFATCADet1.leFatcaIDProof4.Text = dtb.Rows(0)("FPA_IDPROOF_DESC4").ToString.Trim
                    UsrFATCADet1.leFatcaSourceWealth.EditValue = dtb.Rows(0)("FPA_FATCA_SOURCE_WEALTH").ToString.Trim
                    UsrFATCADet1.leFatcaSourceWealth.Text = dtb.Rows(0)("FPA_SRCWALTH_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaCorporateService.EditValue = dtb.Rows(0)("FPA_FATCA_CORP_SERVICE").ToString.Trim
                    UsrFATCADet1.leFatcaCorporateService.Text = dtb.Rows(0)("FPA_CORPSER_DESC").ToString.Trim
                    ' No description column is read for the tax exempt code or the FFI flag, so
                    ' the raw code is shown as Text as well.
                    UsrFATCADet1.leFatcaTaxexemptcode.EditValue = dtb.Rows(0)("FPA_FATCA_TAX_EXEMPTCODE").ToString.Trim
                    UsrFATCADet1.leFatcaTaxexemptcode.Text = dtb.Rows(0)("FPA_FATCA_TAX_EXEMPTCODE").ToString.Trim
                    UsrFATCADet1.leFatcaFFIFlag.EditValue = dtb.Rows(0)("FPA_FFI_FLAG").ToString.Trim
                    UsrFATCADet1.leFatcaFFIFlag.Text = dtb.Rows(0)("FPA_FFI_FLAG").ToString.Trim
                    UsrFATCADet1.ctxtFatcaGIINNo.Text = dtb.Rows(0)("FPA_FATCA_GIIN_NO").ToString.Trim
                    UsrFATCADet1.ctxtFatcaNatureofBusiness.Text = dtb.Rows(0)("FPA_FATCA_NATURE_BUSINESS").ToString.Trim
                    UsrFATCADet1.leFatcaExchangeList.EditValue = dtb.Rows(0)("FPA_FATCA_EXCHANGE_LIST").ToString.Trim
                    ' The exchange list shows FPA_EXCTRADE_DESC as its text against the
                    ' FPA_FATCA_EXCHANGE_LIST code.
                    UsrFATCADet1.leFatcaExchangeList.Text = dtb.Rows(0)("FPA_EXCTRADE_DESC").ToString.Trim '20211210 - Jira BUGCCM-72 add Stock Exchange Description
                    UsrFATCADet1.leFatcaUccCategory.EditValue = dtb.Rows(0)("FPA_FATCA_UCC_CATEGORY").ToString.Trim
                    UsrFATCADet1.leFatcaUccCategory.Text = dtb.Rows(0)("FPA_UCC_CATDESC").ToString.Trim
                    ' From here to the end of the FPA_ fields, values are read without Trim. Any
                    ' padding stored in these columns reaches the controls unchanged, and later
                    ' string tests on them would see those spaces.
                    UsrFATCADet1.ctxtfatcaFHBirthCity.Text = dtb.Rows(0)("FPA_FATCA_BIRTHCITY_FH").ToString
                    UsrFATCADet1.ctxtfatcaFHcountrycode.Text = dtb.Rows(0)("FPA_FATCA_TELCOUNTRYCODE_FH").ToString
                    UsrFATCADet1.lefatcaSHNationality.EditValue = dtb.Rows(0)("FPA_FATCA_SH_NATION").ToString
                    UsrFATCADet1.lefatcaSHNationality.Text = dtb.Rows(0)("FPA_SH_NATIONALITY").ToString
                    UsrFATCADet1.lefatcaSHCountry.EditValue = dtb.Rows(0)("FPA_FATCA_SH_COB").ToString
                    UsrFATCADet1.lefatcaSHCountry.Text = dtb.Rows(0)("FPA_SH_COB_DESC").ToString
                    UsrFATCADet1.ctxtfatcaSHcountrycode.Text = dtb.Rows(0)("FPA_FATCA_TELCOUNTRYCODE_SH").ToString
                    UsrFATCADet1.ctxtfatcaSHBirthCity.Text = dtb.Rows(0)("FPA_FATCA_BIRTHCITY_SH").ToString
                    UsrFATCADet1.lefatcaTHNationality.EditValue = dtb.Rows(0)("FPA_FATCA_TH_NATION").ToString
                    UsrFATCADet1.lefatcaTHNationality.Text = dtb.Rows(0)("FPA_TH_NATIONALITY").ToString
                    UsrFATCADet1.lefatcaTHCountry.EditValue = dtb.Rows(0)("FPA_FATCA_TH_COB").ToString
                    UsrFATCADet1.lefatcaTHCountry.Text = dtb.Rows(0)("FPA_TH_COB_DESC").ToString
                    UsrFATCADet1.ctxtfatcaTHcountrycode.Text = dtb.Rows(0)("FPA_FATCA_TELCOUNTRYCODE_TH").ToString
                    UsrFATCADet1.ctxtfatcaTHBirthCity.Text = dtb.Rows(0)("FPA_FATCA_BIRTHCITY_TH").ToString
                    UsrFATCADet1.lefatcaGuarNationality.EditValue = dtb.Rows(0)("FPA_FATCA_G1_NATION").ToString
                    UsrFATCADet1.lefatcaGuarNationality.Text = dtb.Rows(0)("FPA_G1_NATIONALITY").ToString
                    UsrFATCADet1.lefatcaGuarCountry.EditValue = dtb.Rows(0)("FPA_FATCA_G1_COB").ToString
                    UsrFATCADet1.lefatcaGuarCountry.Text = dtb.Rows(0)("FPA_G1_COB_DESC").ToString
                    UsrFATCADet1.ctxtfatcaGuarcountrycode.Text = dtb.Rows(0)("FPA_FATCA_TELCOUNTRYCODE_G1").ToString
                    ' The Guar birth city reads FPA_FATCA_BIRTHCITY_G, while the nationality,
                    ' country and phone country code above use names ending in G1. A schema change
                    ' must keep this exact column name.
                    UsrFATCADet1.ctxtfatcaGuarBirthCity.Text = dtb.Rows(0)("FPA_FATCA_BIRTHCITY_G").ToString
                    ' Each US-status check box is checked only when the column equals
                    ' gFlagYesChar. Any other value, including a DBNull that ToString turns into
                    ' an empty string, leaves the box unchecked. Under Option Compare Text, a
                    ' lower-case form of the flag also checks it. The Else branch is needed,
                    ' because without it a box checked by an earlier load would stay checked.
                    If dtb.Rows(0)("FPA_USPERSON_RESIDENT").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkFatcaUSResident.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkFatcaUSResident.CheckState = CheckState.Unchecked

                    End If
                    If dtb.Rows(0)("FPA_USPERSON_PRMNT_RSDT").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkFatcaUSPermResident.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkFatcaUSPermResident.CheckState = CheckState.Unchecked

                    End If
                    If dtb.Rows(0)("FPA_US_PERSON").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkFatcaUSCitizen.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkFatcaUSCitizen.CheckState = CheckState.Unchecked
                    End If
                    ' The non-taxpayer reason code fills both EditValue and Text, because no
                    ' description column is read for it. The four reasons pair by number with the
                    ' four remark boxes set just below.
                    UsrFATCADet1.leTaxPayReason1.EditValue = dtb.Rows(0)("FPA_NONTXPAY_REASON").ToString
                    UsrFATCADet1.leTaxPayReason1.Text = dtb.Rows(0)("FPA_NONTXPAY_REASON").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leTaxPayReason2.EditValue = dtb.Rows(0)("FPA_NONTXPAY_REASON_2").ToString
                    UsrFATCADet1.leTaxPayReason2.Text = dtb.Rows(0)("FPA_NONTXPAY_REASON_2").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leTaxPayReason3.EditValue = dtb.Rows(0)("FPA_NONTXPAY_REASON_3").ToString
                    UsrFATCADet1.leTaxPayReason3.Text = dtb.Rows(0)("FPA_NONTXPAY_REASON_3").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leTaxPayReason4.EditValue = dtb.Rows(0)("FPA_NONTXPAY_REASON_4").ToString
                    UsrFATCADet1.leTaxPayReason4.Text = dtb.Rows(0)("FPA_NONTXPAY_REASON_4").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.ctxtFatcaTaxpay1remark.Text = dtb.Rows(0)("FPA_REMARKS_NONTXPAY_1").ToString
                    UsrFATCADet1.ctxtFatcaTaxpay2remark.Text = dtb.Rows(0)("FPA_REMARKS_NONTXPAY_2").ToString
                    UsrFATCADet1.ctxtFatcaTaxpay3remark.Text = dtb.Rows(0)("FPA_REMARKS_NONTXPAY_3").ToString
                    UsrFATCADet1.ctxtFatcaTaxpay4remark.Text = dtb.Rows(0)("FPA_REMARKS_NONTXPAY_4").ToString
                    ' IsDate is applied to the raw field, not its ToString. It returns False for
                    ' DBNull and for text that does not parse as a date, and in that case the date
                    ' edit is cleared by setting its Text to an empty string. Only values that
                    ' IsDate accepts reach CDate.
                    If Not IsDate(dtb.Rows(0)("FPA_FATCA_DECLARE_DT")) Then
                        UsrFATCADet1.ddpCRSDeclaration.Text = ""
                    Else
                        UsrFATCADet1.ddpCRSDeclaration.DateTime = CDate(dtb.Rows(0)("FPA_FATCA_DECLARE_DT"))
                    End If
                    ' The POA nationality and country use the same code-plus-description pattern,
                    ' drawing on the FPA_PBA_ columns.
                    UsrFATCADet1.lefatcaPOANationality.EditValue = dtb.Rows(0)("FPA_PBA_NATION").ToString
                    UsrFATCADet1.lefatcaPOANationality.Text = dtb.Rows(0)("FPA_PBA_NATIONALITY").ToString
                    UsrFATCADet1.lefatcaPOACountry.EditValue = dtb.Rows(0)("FPA_PBA_COB").ToString
                    UsrFATCADet1.lefatcaPOACountry.Text = dtb.Rows(0)("FPA_PBA_COB_DESC").ToString
                    UsrFATCADet1.ctxtfatcaPOAcountrycode.Text = dtb.Rows(0)("FPA_FATCA_TELCOUNTRYCODE_PBA").ToString
                    UsrFATCADet1.ctxtfatcaPOABirthCity.Text = dtb.Rows(0)("FPA_FATCA_BIRTHCITY_PBA").ToString

                    ' The FSH_ block mirrors the first FPA_ fields for the SH controls and trims
                    ' every value. The data source and address type have no description column, so
                    ' the code fills both EditValue and Text.
                    UsrFATCADet1.leFatcaSHDataSource.EditValue = dtb.Rows(0)("FSH_ENTRY_SOURCE").ToString.Trim
                    UsrFATCADet1.leFatcaSHDataSource.Text = dtb.Rows(0)("FSH_ENTRY_SOURCE").ToString.Trim
                    UsrFATCADet1.leFatcaSHAddressType.EditValue = dtb.Rows(0)("FSH_FATCA_ADDRESS_TYPE").ToString.Trim
                    UsrFATCADet1.leFatcaSHAddressType.Text = dtb.Rows(0)("FSH_FATCA_ADDRESS_TYPE").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHPlaceofBirth.Text = dtb.Rows(0)("FSH_FATCA_POB").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence1.EditValue = dtb.Rows(0)("FSH_FATCA_TAXRES_1").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence1.Text = dtb.Rows(0)("FSH_TAXRES_DESC1").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence2.EditValue = dtb.Rows(0)("FSH_FATCA_TAXRES_2").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence2.Text = dtb.Rows(0)("FSH_TAXRES_DESC2").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence3.EditValue = dtb.Rows(0)("FSH_FATCA_TAXRES_3").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence3.Text = dtb.Rows(0)("FSH_TAXRES_DESC3").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence4.EditValue = dtb.Rows(0)("FSH_FATCA_TAXRES_4").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxResidence4.Text = dtb.Rows(0)("FSH_TAXRES_DESC4").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHTaxPayID1.Text = dtb.Rows(0)("FSH_FATCA_TAX_PAYER_ID_1").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHTaxPayID2.Text = dtb.Rows(0)("FSH_FATCA_TAX_PAYER_ID_2").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHTaxPayID3.Text = dtb.Rows(0)("FSH_FATCA_TAX_PAYER_ID_3").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHTaxPayID4.Text = dtb.Rows(0)("FSH_FATCA_TAX_PAYER_ID_4").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof1.EditValue = dtb.Rows(0)("FSH_FATCA_ID_PROOF_1").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof1.Text = dtb.Rows(0)("FSH_IDPROOF_DESC1").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof2.EditValue = dtb.Rows(0)("FSH_FATCA_ID_PROOF_2").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof2.Text = dtb.Rows(0)("FSH_IDPROOF_DESC2").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof3.EditValue = dtb.Rows(0)("FSH_FATCA_ID_PROOF_3").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof3.Text = dtb.Rows(0)("FSH_IDPROOF_DESC3").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof4.EditValue = dtb.Rows(0)("FSH_FATCA_ID_PROOF_4").ToString.Trim
                    UsrFATCADet1.leFatcaSHIDProof4.Text = dtb.Rows(0)("FSH_IDPROOF_DESC4").ToString.Trim
                    UsrFATCADet1.leFatcaSHSourceWealth.EditValue = dtb.Rows(0)("FSH_FATCA_SOURCE_WEALTH").ToString.Trim
                    UsrFATCADet1.leFatcaSHSourceWealth.Text = dtb.Rows(0)("FSH_SRCWALTH_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaSHCorporateService.EditValue = dtb.Rows(0)("FSH_FATCA_CORP_SERVICE").ToString.Trim
                    UsrFATCADet1.leFatcaSHCorporateService.Text = dtb.Rows(0)("FSH_CORPSER_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxexemptcode.EditValue = dtb.Rows(0)("FSH_FATCA_TAX_EXEMPTCODE").ToString.Trim
                    UsrFATCADet1.leFatcaSHTaxexemptcode.Text = dtb.Rows(0)("FSH_FATCA_TAX_EXEMPTCODE").ToString.Trim
                    UsrFATCADet1.leFatcaSHFFIFlag.EditValue = dtb.Rows(0)("FSH_FFI_FLAG").ToString.Trim
                    UsrFATCADet1.leFatcaSHFFIFlag.Text = dtb.Rows(0)("FSH_FFI_FLAG").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHGIINNo.Text = dtb.Rows(0)("FSH_FATCA_GIIN_NO").ToString.Trim
                    UsrFATCADet1.ctxtFatcaSHNatureofBusiness.Text = dtb.Rows(0)("FSH_FATCA_NATURE_BUSINESS").ToString.Trim
                    ' The SH exchange list takes its description from FSH_EXCTRADE_DESC, the same
                    ' way the FPA_ exchange list does.
                    UsrFATCADet1.leFatcaSHExchangeList.EditValue = dtb.Rows(0)("FSH_FATCA_EXCHANGE_LIST").ToString.Trim
                    UsrFATCADet1.leFatcaSHExchangeList.Text = dtb.Rows(0)("FSH_EXCTRADE_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaSHUccCategory.EditValue = dtb.Rows(0)("FSH_FATCA_UCC_CATEGORY").ToString.Trim
                    UsrFATCADet1.leFatcaSHUccCategory.Text = dtb.Rows(0)("FSH_UCC_CATDESC").ToString.Trim

                    'TH
                    UsrFATCADet1.leFatcaTHDataSource.EditValue = dtb.Rows(0)("FTH_ENTRY_SOURCE").ToString.Trim
                    ' The FTH_ block repeats the FSH_ pattern column for column on the TH
                    ' controls. A column added to one holder block is not read for the others
                    ' unless it is added to each.
                    UsrFATCADet1.leFatcaTHDataSource.Text = dtb.Rows(0)("FTH_ENTRY_SOURCE").ToString.Trim
                    UsrFATCADet1.leFatcaTHAddressType.EditValue = dtb.Rows(0)("FTH_FATCA_ADDRESS_TYPE").ToString.Trim
                    UsrFATCADet1.leFatcaTHAddressType.Text = dtb.Rows(0)("FTH_FATCA_ADDRESS_TYPE").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHPlaceofBirth.Text = dtb.Rows(0)("FTH_FATCA_POB").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence1.EditValue = dtb.Rows(0)("FTH_FATCA_TAXRES_1").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence1.Text = dtb.Rows(0)("FTH_TAXRES_DESC1").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence2.EditValue = dtb.Rows(0)("FTH_FATCA_TAXRES_2").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence2.Text = dtb.Rows(0)("FTH_TAXRES_DESC2").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence3.EditValue = dtb.Rows(0)("FTH_FATCA_TAXRES_3").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence3.Text = dtb.Rows(0)("FTH_TAXRES_DESC3").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence4.EditValue = dtb.Rows(0)("FTH_FATCA_TAXRES_4").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxResidence4.Text = dtb.Rows(0)("FTH_TAXRES_DESC4").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHTaxPayID1.Text = dtb.Rows(0)("FTH_FATCA_TAX_PAYER_ID_1").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHTaxPayID2.Text = dtb.Rows(0)("FTH_FATCA_TAX_PAYER_ID_2").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHTaxPayID3.Text = dtb.Rows(0)("FTH_FATCA_TAX_PAYER_ID_3").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHTaxPayID4.Text = dtb.Rows(0)("FTH_FATCA_TAX_PAYER_ID_4").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof1.EditValue = dtb.Rows(0)("FTH_FATCA_ID_PROOF_1").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof1.Text = dtb.Rows(0)("FTH_IDPROOF_DESC1").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof2.EditValue = dtb.Rows(0)("FTH_FATCA_ID_PROOF_2").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof2.Text = dtb.Rows(0)("FTH_IDPROOF_DESC2").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof3.EditValue = dtb.Rows(0)("FTH_FATCA_ID_PROOF_3").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof3.Text = dtb.Rows(0)("FTH_IDPROOF_DESC3").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof4.EditValue = dtb.Rows(0)("FTH_FATCA_ID_PROOF_4").ToString.Trim
                    UsrFATCADet1.leFatcaTHIDProof4.Text = dtb.Rows(0)("FTH_IDPROOF_DESC4").ToString.Trim
                    UsrFATCADet1.leFatcaTHSourceWealth.EditValue = dtb.Rows(0)("FTH_FATCA_SOURCE_WEALTH").ToString.Trim
                    UsrFATCADet1.leFatcaTHSourceWealth.Text = dtb.Rows(0)("FTH_SRCWALTH_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaTHCorporateService.EditValue = dtb.Rows(0)("FTH_FATCA_CORP_SERVICE").ToString.Trim
                    UsrFATCADet1.leFatcaTHCorporateService.Text = dtb.Rows(0)("FTH_CORPSER_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxexemptcode.EditValue = dtb.Rows(0)("FTH_FATCA_TAX_EXEMPTCODE").ToString.Trim
                    UsrFATCADet1.leFatcaTHTaxexemptcode.Text = dtb.Rows(0)("FTH_FATCA_TAX_EXEMPTCODE").ToString.Trim
                    UsrFATCADet1.leFatcaTHFFIFlag.EditValue = dtb.Rows(0)("FTH_FFI_FLAG").ToString.Trim
                    UsrFATCADet1.leFatcaTHFFIFlag.Text = dtb.Rows(0)("FTH_FFI_FLAG").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHGIINNo.Text = dtb.Rows(0)("FTH_FATCA_GIIN_NO").ToString.Trim
                    UsrFATCADet1.ctxtFatcaTHNatureofBusiness.Text = dtb.Rows(0)("FTH_FATCA_NATURE_BUSINESS").ToString.Trim
                    UsrFATCADet1.leFatcaTHExchangeList.EditValue = dtb.Rows(0)("FTH_FATCA_EXCHANGE_LIST").ToString.Trim
                    UsrFATCADet1.leFatcaTHExchangeList.Text = dtb.Rows(0)("FTH_EXCTRADE_DESC").ToString.Trim
                    UsrFATCADet1.leFatcaTHUccCategory.EditValue = dtb.Rows(0)("FTH_FATCA_UCC_CATEGORY").ToString.Trim
                    UsrFATCADet1.leFatcaTHUccCategory.Text = dtb.Rows(0)("FTH_UCC_CATDESC").ToString.Trim
                    ' The SH US-status boxes, reasons, remarks and declaration date are set here,
                    ' after the TH lookups, rather than next to the rest of the SH fields. They
                    ' follow the same gFlagYesChar and Else rules as the FPA_ boxes.
                    If dtb.Rows(0)("FSH_USPERSON_RESIDENT").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkSHFatcaUSResident.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkSHFatcaUSResident.CheckState = CheckState.Unchecked

                    End If
                    If dtb.Rows(0)("FSH_USPERSON_PRMNT_RSDT").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkSHFatcaUSPermResident.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkSHFatcaUSPermResident.CheckState = CheckState.Unchecked

                    End If
                    If dtb.Rows(0)("FSH_US_PERSON").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkSHFatcaUSCitizen.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkSHFatcaUSCitizen.CheckState = CheckState.Unchecked
                    End If
                    UsrFATCADet1.leSHTaxPayReason1.EditValue = dtb.Rows(0)("FSH_NONTXPAY_REASON").ToString
                    UsrFATCADet1.leSHTaxPayReason1.Text = dtb.Rows(0)("FSH_NONTXPAY_REASON").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leSHTaxPayReason2.EditValue = dtb.Rows(0)("FSH_NONTXPAY_REASON_2").ToString
                    UsrFATCADet1.leSHTaxPayReason2.Text = dtb.Rows(0)("FSH_NONTXPAY_REASON_2").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leSHTaxPayReason3.EditValue = dtb.Rows(0)("FSH_NONTXPAY_REASON_3").ToString
                    UsrFATCADet1.leSHTaxPayReason3.Text = dtb.Rows(0)("FSH_NONTXPAY_REASON_3").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leSHTaxPayReason4.EditValue = dtb.Rows(0)("FSH_NONTXPAY_REASON_4").ToString
                    UsrFATCADet1.leSHTaxPayReason4.Text = dtb.Rows(0)("FSH_NONTXPAY_REASON_4").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.ctxtSHFatcaTaxpay1remark.Text = dtb.Rows(0)("FSH_REMARKS_NONTXPAY_1").ToString
                    UsrFATCADet1.ctxtSHFatcaTaxpay2remark.Text = dtb.Rows(0)("FSH_REMARKS_NONTXPAY_2").ToString
                    UsrFATCADet1.ctxtSHFatcaTaxpay3remark.Text = dtb.Rows(0)("FSH_REMARKS_NONTXPAY_3").ToString
                    UsrFATCADet1.ctxtSHFatcaTaxpay4remark.Text = dtb.Rows(0)("FSH_REMARKS_NONTXPAY_4").ToString
                    ' An empty or unparsable FSH_FATCA_DECLARE_DT clears ddpSHCRSDeclaration
                    ' instead of reaching CDate.
                    If Not IsDate(dtb.Rows(0)("FSH_FATCA_DECLARE_DT")) Then
                        UsrFATCADet1.ddpSHCRSDeclaration.Text = ""
                    Else
                        UsrFATCADet1.ddpSHCRSDeclaration.DateTime = CDate(dtb.Rows(0)("FSH_FATCA_DECLARE_DT"))
                    End If


                    ' The TH US-status boxes use the same rules. Each needs its Else branch so
                    ' that a value left from a previous unit reference is reset.
                    If dtb.Rows(0)("FTH_USPERSON_RESIDENT").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkTHFatcaUSResident.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkTHFatcaUSResident.CheckState = CheckState.Unchecked

                    End If
                    If dtb.Rows(0)("FTH_USPERSON_PRMNT_RSDT").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkTHFatcaUSPermResident.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkTHFatcaUSPermResident.CheckState = CheckState.Unchecked

                    End If
                    If dtb.Rows(0)("FTH_US_PERSON").ToString = gFlagYesChar Then
                        UsrFATCADet1.chkTHFatcaUSCitizen.CheckState = CheckState.Checked
                    Else
                        UsrFATCADet1.chkTHFatcaUSCitizen.CheckState = CheckState.Unchecked
                    End If
                    UsrFATCADet1.leTHTaxPayReason1.EditValue = dtb.Rows(0)("FTH_NONTXPAY_REASON").ToString
                    UsrFATCADet1.leTHTaxPayReason1.Text = dtb.Rows(0)("FTH_NONTXPAY_REASON").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leTHTaxPayReason2.EditValue = dtb.Rows(0)("FTH_NONTXPAY_REASON_2").ToString
                    UsrFATCADet1.leTHTaxPayReason2.Text = dtb.Rows(0)("FTH_NONTXPAY_REASON_2").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leTHTaxPayReason3.EditValue = dtb.Rows(0)("FTH_NONTXPAY_REASON_3").ToString
                    UsrFATCADet1.leTHTaxPayReason3.Text = dtb.Rows(0)("FTH_NONTXPAY_REASON_3").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.leTHTaxPayReason4.EditValue = dtb.Rows(0)("FTH_NONTXPAY_REASON_4").ToString
                    UsrFATCADet1.leTHTaxPayReason4.Text = dtb.Rows(0)("FTH_NONTXPAY_REASON_4").ToString '20211027 - Jira CCMS-2269 nontaxpay reason
                    UsrFATCADet1.ctxtTHFatcaTaxpay1remark.Text = dtb.Rows(0)("FTH_REMARKS_NONTXPAY_1").ToString
                    UsrFATCADet1.ctxtTHFatcaTaxpay2remark.Text = dtb.Rows(0)("FTH_REMARKS_NONTXPAY_2").ToString
                    UsrFATCADet1.ctxtTHFatcaTaxpay3remark.Text = dtb.Rows(0)("FTH_REMARKS_NONTXPAY_3").ToString
                    UsrFATCADet1.ctxtTHFatcaTaxpay4remark.Text = dtb.Rows(0)("FTH_REMARKS_NONTXPAY_4").ToString
                    If Not IsDate(dtb.Rows(0)("FTH_FATCA_DECLARE_DT")) Then
                        UsrFATCADet1.ddpTHCRSDeclaration.Text = ""
                    Else
                        UsrFATCADet1.ddpTHCRSDeclaration.DateTime = CDate(dtb.Rows(0)("FTH_FATCA_DECLARE_DT"))
                    End If

                    ' The FNF_ columns fill the non-individual part of the control. The country of
                    ' registration has no description column, so its code also becomes the Text.
                    UsrFATCADet1.leFatcaCountryofReg.EditValue = dtb.Rows(0)("FNF_COUNTRY_OF_REG").ToString
                    UsrFATCADet1.leFatcaCountryofReg.Text = dtb.Rows(0)("FNF_COUNTRY_OF_REG").ToString
                    UsrFATCADet1.leFatcaNonIndFFiflag.EditValue = dtb.Rows(0)("FNF_FFI_FLAG").ToString
                    UsrFATCADet1.leFatcaNonIndFFiflag.Text = dtb.Rows(0)("FNF_FFI_FLAG").ToString
                    ' The FFI flag decides which list leFatcaFFiCategory offers. "F", or "f" under
                    ' the case-insensitive comparison, loads the FI list, and any other value,
                    ' including an empty one, loads the NFI list. The list is refilled before the
                    ' category is assigned below, so the stored category is set against the list
                    ' chosen by the flag. Moving that assignment above this call would set it
                    ' against whatever list was loaded before.
                    If UsrFATCADet1.leFatcaNonIndFFiflag.Text = "F" Then
                        Call FillFatcaNonffiCategoryFI()
                    Else
                        Call FillFatcaNonffiCategoryNFI()
                    End If
                    UsrFATCADet1.leFatcaFFiCategory.EditValue = dtb.Rows(0)("FNF_FFI_CATEGORY").ToString
                    UsrFATCADet1.leFatcaFFiCategory.Text = dtb.Rows(0)("FNF_FFI_CATEGORY").ToString
                    UsrFATCADet1.leFatcaEntity.EditValue = dtb.Rows(0)("FNF_FFI_ENTITY").ToString
                    UsrFATCADet1.leFatcaEntity.Text = dtb.Rows(0)("FNF_FFI_ENTITY").ToString
                    ' The entity follows the same pattern: "F" loads the FFI entity category list,
                    ' any other value loads the NFFI list, and only then is
                    ' FNF_FFI_ENTITY_CATEGORY assigned.
                    If UsrFATCADet1.leFatcaEntity.Text = "F" Then
                        Call FillFatcaNonEntityCategoryFFI()
                    Else
                        Call FillFatcaNonEntityCategoryNFFI()
                    End If
                    UsrFATCADet1.leFatcaEntityCategory.EditValue = dtb.Rows(0)("FNF_FFI_ENTITY_CATEGORY").ToString
                    UsrFATCADet1.leFatcaEntityCategory.Text = dtb.Rows(0)("FNF_FFI_ENTITY_CATEGORY").ToString
                    UsrFATCADet1.ctxtFatcaNonIndGIINNo.Text = dtb.Rows(0)("FNF_GIIN_NO").ToString
                    UsrFATCADet1.leFatcaStatus.EditValue = dtb.Rows(0)("FNF_STATUS").ToString
                    UsrFATCADet1.leFatcaStatus.Text = dtb.Rows(0)("FNF_STATUS").ToString
                    ' IIf returns an Object holding True or False, which is converted to Boolean
                    ' for Checked. These boxes use Checked rather than CheckState but follow the
                    ' same rule: only a value equal to gFlagYesChar checks the box, and DBNull or
                    ' any other value clears it.
                    UsrFATCADet1.chkW8BENE.Checked = IIf(dtb.Rows(0)("FNF_W8BEI_FLAG").ToString = gFlagYesChar, True, False) '20211110 - Jira BUGCCMS-170
                    UsrFATCADet1.chkPassiveNFFE.Checked = IIf(dtb.Rows(0)("FNF_PASSIVE_NFFE").ToString = gFlagYesChar, True, False) '20211110 - Jira BUGCCMS-170
                    ' The local and global ISIC lookups display FNF_LOCAL_SIC_DESC and
                    ' FNF_GLOBAL_SIC_DESC against their code columns.
                    UsrFATCADet1.leFatcaFatcalocalISICNo.EditValue = dtb.Rows(0)("FNF_FATCA_LOCAL_ISIC_NO").ToString
                    UsrFATCADet1.leFatcaFatcalocalISICNo.Text = dtb.Rows(0)("FNF_LOCAL_SIC_DESC").ToString
                    UsrFATCADet1.leFatcaFatcaglobalISICNo.EditValue = dtb.Rows(0)("FNF_FATCA_GLOBAL_ISIC_NO").ToString
                    UsrFATCADet1.leFatcaFatcaglobalISICNo.Text = dtb.Rows(0)("FNF_GLOBAL_SIC_DESC").ToString

                    ' The CRS, W9, recalcitrant, default FATCA and IRS reporting boxes all use the
                    ' same gFlagYesChar test, so a blank column unchecks each of them.
                    UsrFATCADet1.chkEntityCRS.Checked = IIf(dtb.Rows(0)("FNF_CRS_FLAG").ToString = gFlagYesChar, True, False)
                    UsrFATCADet1.chkW9.Checked = IIf(dtb.Rows(0)("FNF_W9").ToString = gFlagYesChar, True, False) '20211110 - Jira BUGCCMS-170
                    UsrFATCADet1.chkRecalcitrant.Checked = IIf(dtb.Rows(0)("FNF_RECALCITRANT").ToString = gFlagYesChar, True, False)
                    UsrFATCADet1.chkDefFATCA.Checked = IIf(dtb.Rows(0)("FNF_DEFFATCA").ToString = gFlagYesChar, True, False) '20211105 - Jira CCMS-2356 Add field Default FATCA
                    UsrFATCADet1.chkReporttoIRS.Checked = IIf(dtb.Rows(0)("FNF_REPORTABLE_TO_IRS").ToString = gFlagYesChar, True, False) '20211105 - Jira CCMS-2356 Add field Default FATCA

                    UsrFATCADet1.lenonacholdertype.EditValue = dtb.Rows(0)("FNF_NONACCHOLDER_TYPE").ToString
                    UsrFATCADet1.lenonacholdertype.Text = dtb.Rows(0)("FNF_NONACCHOLDER_TYPE").ToString
                    ' The account holder type selects the subtype list through methods on
                    ' UsrFATCADet1 itself, not on this form. "F" calls
                    ' FillFatcaNonNonACCHOLDERTYPE and any other value calls
                    ' FillFatcaNonACCHOLDERTYPE. The subtype is assigned only after that refill.
                    If UsrFATCADet1.lenonacholdertype.Text = "F" Then
                        Call UsrFATCADet1.FillFatcaNonNonACCHOLDERTYPE()
                    Else
                        Call UsrFATCADet1.FillFatcaNonACCHOLDERTYPE()
                    End If
                    UsrFATCADet1.lenonacholdersubtype.EditValue = dtb.Rows(0)("FNF_NONACCHOLDER_SUBTYPE").ToString
                    UsrFATCADet1.lenonacholdersubtype.Text = dtb.Rows(0)("FNF_NONACCHOLDER_SUBTYPE").ToString
                    ' The subtype list is refilled with FillFatcaFCPSubtype only when the FFI
                    ' category text is "FCP", and this happens before FNF_NFE_SUBTYPE is assigned.
                    ' For any other category the list keeps whatever it held before this method
                    ' ran, and the stored subtype is set against that list.
                    If UsrFATCADet1.leFatcaFFiCategory.Text = "FCP" Then
                        Call UsrFATCADet1.FillFatcaFCPSubtype()
                    End If
                    UsrFATCADet1.lenfesubtype.EditValue = dtb.Rows(0)("FNF_NFE_SUBTYPE").ToString
                    UsrFATCADet1.lenfesubtype.Text = dtb.Rows(0)("FNF_NFE_SUBTYPE").ToString

                    ' The non-individual signature date has the same IsDate guard as the
                    ' declaration dates, so a blank or invalid value clears the control.
                    If Not IsDate(dtb.Rows(0)("FNF_NONSIGNATUREDT")) Then
                        UsrFATCADet1.ddpNonSignaturedt.Text = ""
                    Else
                        UsrFATCADet1.ddpNonSignaturedt.DateTime = CDate(dtb.Rows(0)("FNF_NONSIGNATUREDT"))
                    End If

                    ' The CRS flags for the FPA_, FSH_ and FTH_ blocks are set together here,
                    ' using the same gFlagYesChar rule.
                    UsrFATCADet1.chkCRSflag.Checked = IIf(dtb.Rows(0)("FPA_CRSFLAG").ToString = gFlagYesChar, True, False)
                    UsrFATCADet1.chkshCRSflag.Checked = IIf(dtb.Rows(0)("FSH_CRSFLAG").ToString = gFlagYesChar, True, False)
                    UsrFATCADet1.chkthCRSflag.Checked = IIf(dtb.Rows(0)("FTH_CRSFLAG").ToString = gFlagYesChar, True, False)

                    ' Citizenship is plain text for each holder block. FPA_FATCACITIZENSHIP is a
                    ' different column from FPA_FATCA_CITIZENSHIP, which keys the country-of-birth
                    ' lookup above.
                    UsrFATCADet1.ctxtfatcafhcitizenship.Text = dtb.Rows(0)("FPA_FATCACITIZENSHIP").ToString
                    UsrFATCADet1.ctxtfatcashcitizenship.Text = dtb.Rows(0)("FSH_FATCACITIZENSHIP").ToString
                    UsrFATCADet1.ctxtfatcathcitizenship.Text = dtb.Rows(0)("FTH_FATCACITIZENSHIP").ToString

                    ' The FATCA flags for the three holder blocks are the last values filled. If
                    ' an earlier statement throws, these controls keep their previous state.
                    UsrFATCADet1.chkfhfatcaflag.Checked = IIf(dtb.Rows(0)("FPA_FATCAFLAG").ToString = gFlagYesChar, True, False)
                    UsrFATCADet1.chkshfatcaflag.Checked = IIf(dtb.Rows(0)("FSH_FATCAFLAG").ToString = gFlagYesChar, True, False)
                    UsrFATCADet1.chkthfatcaflag.Checked = IIf(dtb.Rows(0)("FTH_FATCAFLAG").ToString = gFlagYesChar, True, False)

                End If
            End If
        Catch ex As Exception
            ' Any exception lands here, whether from the service call, the conversion, a column
            ' missing from the table or one of the Fill routines. It is passed to catchHandler
            ' with Nothing as the second argument and is not rethrown, so the caller cannot tell a
            ' failed load from a successful one. Controls set before the failure keep their new
            ' values, and the rest keep their old ones.
            catchHandler(ex, Nothing)
        End Try
    End Sub

End Class
