' Loads one stored FATCA and CRS record for the current client and copies its columns into the
' loUsrFATCADet editors. It covers the first, second and third holders, the guardian, the agent
' and the non-individual entity section. FillFatcaDetailsompleted builds the query text and
' encrypts it when gsEncryptSql is empty. It then fetches a DataTable through lrepOrcldb and reads
' only its first row. Some steps depend on order: a list-filling routine runs on a flag just
' written, before the dependent category is set. Option Compare Text makes the = string
' comparisons here, such as those against "TIN", "Y", "FFI" and "NFE", ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraReports.UI
Imports System.Net.Mail
Imports CCMService
Imports DevExpress.Xpo
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Office
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Import.OpenDocument
Imports System.Data.DataTable
Imports System.Data.DataColumn
Imports System.Data.DataRow
Imports System.Windows.Forms
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

#Region "fATCA Details"

    ''' <summary>
    ''' Builds the query, runs it and fills the editors from the first returned row. The user-type
    ''' exit comes before the Try. Inside the Try, any exception while building, running or reading
    ''' is caught and logged rather than raised to the caller. Editors assigned before a failure
    ''' keep their new values, and the rest keep whatever they held.
    ''' </summary>
    Private Sub FillFatcaDetailsompleted()
        ' This check sits outside the Try. For user type "W", or "w" since comparison ignores
        ' case, no query is built, nothing is logged and every editor keeps its current value.
        If MainForm.lgUserType = "W" Then Exit Sub
        Dim lnsubchk As Integer = 0
        Dim lccode As String = ""
        ' lcdecision is only handed to getDataTable as an argument. This method never assigns it
        ' after this line.
        Dim lcdecision As String = ""

        Try

            ' When not modifying a record, the text starts with a column list. Every column name
            ' read later through Rows(0)(name) must come back in the result. A missing name throws
            ' and sends control to the Catch, leaving the remaining editors unfilled.
            If mbmodifyrecord = False Then
                lccode = ""

                ' Each fragment begins with a space or a comma, so concatenation keeps the names
                ' apart. For example, " a.X" & " ,a.Y" gives " a.X ,a.Y". A new fragment needs the
                ' same leading separator, or two names run together.
                lccode = lccode & " Select  a.dco_maker_dt,a.dco_maker_id,a.dco_checker_dt,"
                lccode = lccode & " a.dco_checker_id, a.dco_chkr_approved_dt, a.dco_chkr_approval_id, DCO_APPROVED_DT , DCO_APPROVAL_ID "
                lccode = lccode & " ,a.DCO_FATCA_DATASOURCE ,a.DCO_FATCA_ADDRTYPE"
                lccode = lccode & " ,a.DCO_PLACEOFBIRTH, a.DCO_FATCA_COUNTRY_BIRTH "
                lccode = lccode & " ,a.DCO_FATCA_TAX_RESIDENCE1 , a.DCO_FATCA_TAXPYR_ID_TYPE1 "
                lccode = lccode & " ,a.DCO_FATCA_TAXPYR_ID_NO1 , a.DCO_FATCA_IDENTIFICATION_TYPE1"
                lccode = lccode & " ,a.DCO_FATCA_TAX_RESIDENCE2 , a.DCO_FATCA_TAXPYR_ID_TYPE2 "
                lccode = lccode & " ,a.DCO_FATCA_TAXPYR_ID_NO2, a.DCO_FATCA_IDENTIFICATION_TYPE2"
                lccode = lccode & " ,a.DCO_FATCA_TAX_RESIDENCE3 , a.DCO_FATCA_TAXPYR_ID_TYPE3 "
                lccode = lccode & " ,a.DCO_FATCA_TAXPYR_ID_NO3 , a.DCO_FATCA_IDENTIFICATION_TYPE3"
                lccode = lccode & " ,a.DCO_FATCA_TAX_RESIDENCE4 , a.DCO_FATCA_TAXPYR_ID_TYPE4 "
                lccode = lccode & " ,a.DCO_FATCA_TAXPYR_ID_NO4, a.DCO_FATCA_IDENTIFICATION_TYPE4"
                lccode = lccode & " ,a.DCO_FATCA_SOURCE_WEALTH , a.DCO_FATCA_CORPORATE_SERVICES "
                lccode = lccode & " , a.DCO_FATCA_TAX_EXEMPT_CODE , a.DCO_FATCA_FFI_FLAG "
                lccode = lccode & " , a.DCO_FATCA_GIIN_NO , a.DCO_FATCA_NATUREOFBUSINESS "
                lccode = lccode & " , a.DCO_FATCA_EXCHANGE_LIST , a.DCO_FATCA_UCC_CATEGORY "
                lccode = lccode & " ,a.DCO_TAXPAY1_REMARK,a.DCO_TAXPAY2_REMARK ,a.DCO_TAXPAY3_REMARK ,a.DCO_TAXPAY4_REMARK"
                lccode = lccode & " , a.DCO_REASON_TAX_PAY1, a.DCO_REASON_TAX_PAY2,a.DCO_REASON_TAX_PAY3, a.DCO_REASON_TAX_PAY4 "

                lccode = lccode & " , a.DCO_CRS_DECLARATION_DT "

                lccode = lccode & " ,a.DCO_FATCA_POA_NATIONALITY ,a.DCO_FATCA_POA_COUNTRY ,a.DCO_FATCA_POA_ISO_COUNTRY,a.DCO_FATCA_POA_CITY"

                ' The DCO_SH_ group mirrors the first-holder columns for the second holder. It
                ' includes data source, address type, up to four residence countries with taxpayer
                ' numbers and ID proof types, entity fields, reasons, remarks and the CRS
                ' declaration date.
                lccode = lccode & "  , a.DCO_SH_FATCA_DATASOURCE ,a.DCO_SH_FATCA_ADDRTYPE"
                lccode = lccode & " , DCO_SH_PLACEOFBIRTH"
                lccode = lccode & " ,a.DCO_SH_RES_COUNTRY1 , a.DCO_SH_RES_COUNTRY2 "
                lccode = lccode & " ,a.DCO_SH_RES_COUNTRY3, a.DCO_SH_RES_COUNTRY4 "
                lccode = lccode & " ,a.DCO_SH_TAXPYR_ID_NO1, a.DCO_SH_TAXPYR_ID_NO2 "
                lccode = lccode & " ,a.DCO_SH_TAXPYR_ID_NO3  , a.DCO_SH_TAXPYR_ID_NO4 "
                lccode = lccode & " , a.DCO_SH_SOURCE_WEALTH "
                lccode = lccode & ", a.DCO_SH_CORPORATE_SERVICES , a.DCO_SH_TAX_EXEMPT_CODE "
                lccode = lccode & " , a.DCO_SH_FFI_FLAG , a.DCO_SH_GIIN_NO , a.DCO_SH_NATUREOFBUSINESS "
                lccode = lccode & " , a.DCO_SH_EXCHANGE_LIST , a.DCO_SH_UCC_CATEGORY "
                lccode = lccode & ",a.DCO_SH_IDPROOF1,a.DCO_SH_IDPROOF2,a.DCO_SH_IDPROOF3,a.DCO_SH_IDPROOF4"
                lccode = lccode & ",a.DCO_ACCT_HOLDER_IND,a.DCO_ACCT_HOLDER_NON_IND "
                lccode = lccode & " , a.DCO_CRS_SH_DECLARATION_DT"
                lccode = lccode & " , a.DCO_SH_REASON_TAX_PAY1, a.DCO_SH_REASON_TAX_PAY2,a.DCO_SH_REASON_TAX_PAY3, a.DCO_SH_REASON_TAX_PAY4 "
                lccode = lccode & " ,a.DCO_SH_TAXPAY1_REMARK,a.DCO_SH_TAXPAY2_REMARK ,a.DCO_SH_TAXPAY3_REMARK ,a.DCO_SH_TAXPAY4_REMARK"
                ' The DCO_TH_ group repeats the same set of columns for the third holder, in the
                ' same slot layout of four residence countries, taxpayer numbers, proofs, reasons
                ' and remarks.
                lccode = lccode & "  , a.DCO_TH_FATCA_DATASOURCE ,a.DCO_TH_FATCA_ADDRTYPE"
                lccode = lccode & " , DCO_TH_PLACEOFBIRTH"
                lccode = lccode & " ,a.DCO_TH_RES_COUNTRY1 , a.DCO_TH_RES_COUNTRY2 "
                lccode = lccode & " ,a.DCO_TH_RES_COUNTRY3, a.DCO_TH_RES_COUNTRY4 "
                lccode = lccode & " ,a.DCO_TH_TAXPYR_ID_NO1, a.DCO_TH_TAXPYR_ID_NO2 "
                lccode = lccode & " ,a.DCO_TH_TAXPYR_ID_NO3  , a.DCO_TH_TAXPYR_ID_NO4 "
                lccode = lccode & " , a.DCO_TH_SOURCE_WEALTH "
                lccode = lccode & ", a.DCO_TH_CORPORATE_SERVICES , a.DCO_TH_TAX_EXEMPT_CODE "
                lccode = lccode & " , a.DCO_TH_FFI_FLAG , a.DCO_TH_GIIN_NO , a.DCO_TH_NATUREOFBUSINESS "
                lccode = lccode & " , a.DCO_TH_EXCHANGE_LIST , a.DCO_TH_UCC_CATEGORY "
                lccode = lccode & ",a.DCO_TH_IDPROOF1,a.DCO_TH_IDPROOF2,a.DCO_TH_IDPROOF3,a.DCO_TH_IDPROOF4"

                lccode = lccode & "  , a.DCO_TH_REASON_TAX_PAY1, a.DCO_TH_REASON_TAX_PAY2,a.DCO_TH_REASON_TAX_PAY3, a.DCO_TH_REASON_TAX_PAY4 "
                lccode = lccode & " , a.DCO_TH_TAXPAY1_REMARK ,a.DCO_TH_TAXPAY2_REMARK , a.DCO_TH_TAXPAY3_REMARK ,a.DCO_TH_TAXPAY4_REMARK"

                lccode = lccode & "  , a.DCO_CRS_TH_DECLARATION_DT"

                ' These columns feed the non-individual section. They cover the entity FFI flag
                ' and category, country of registration, GIIN, status, ISIC codes and the Y/N
                ' flags that later drive check boxes.
                lccode = lccode & " , a.DCO_NON_IND_FFI_FLAG "
                lccode = lccode & " , a.DCO_NON_IND_ENTITY_CATEGORY "
                lccode = lccode & " ,a.DCO_TAXPAY_CTRY_REG , a.DCO_CATEGORY_ENTITY"
                lccode = lccode & " ,a.DCO_ENTITY_CATEGORY "
                lccode = lccode & " ,a.DCO_NON_IND_FI_GIIN_NO , a.DCO_NON_IND_STATUS "
                lccode = lccode & " ,a.DCO_W8BENE_STATUS , a.DCO_REPRESENTATIVE_STATUS "
                lccode = lccode & " ,a.DCO_NON_IND_ISIC_LOCAL , a.DCO_NON_IND_ISIC_GLOBAL "
                lccode = lccode & " ,a.DCO_NON_IND_ENT_CRS_STATUS , a.DCO_NON_IND_W9_US_PERSON "
                lccode = lccode & " , a.DCO_IS_RECALCITRANT , a.DCO_CONTAIN_US_INDICIA "
                lccode = lccode & " , a.DCO_REPORTABLE_TO_IRS ,a.DCO_NON_ACC_HOLDER_TYPE "
                lccode = lccode & "  , a.DCO_NATURE_OF_NFE ,a.DCO_NON_IND_SIGNATURE_DATE"
                lccode = lccode & " ,a.DCO_CRS_IND_STATUS,a.DCO_SHAREHOLDER_CRS_STATUS "
                lccode = lccode & "  , a.DCO_CRS_TH_STATUS "
                ' Birth city, place of birth and country code columns for the first holder, second
                ' holder, third holder and guardian. Several of them are read twice below, once
                ' for the birth-city boxes and once for the citizenship boxes.
                lccode = lccode & ",a.DCO_FH_BIRTHCITY , a.DCO_FH_PLACEOFBIRTH_COUNTRYCODE"
                lccode = lccode & ", a.DCO_SH_NATIONALITY, a.DCO_SH_PLACEOFBIRTH, a.DCO_SH_PLACEOFBIRTH_COUNTRYCODE, a.DCO_SH_BIRTHCITY"
                lccode = lccode & ", a.DCO_TH_NATIONALITY, a.DCO_TH_PLACEOFBIRTH, a.DCO_TH_PLACEOFBIRTH_COUNTRYCODE, a.DCO_TH_BIRTHCITY"
                lccode = lccode & ", a.DCO_GU_NATIONALITY, a.DCO_GU_PLACEOFBIRTH, a.DCO_GU_PLACEOFBIRTH_COUNTRYCODE, a.DCO_GU_BIRTHCITY"
                ' US resident, permanent resident and citizen flags for each of the three holders.
                ' Each is read as text and compared with "Y" to set a check box.
                lccode = lccode & ", a.DCO_US_RESIDENT, a.DCO_US_PERM_RESIDENT, a.DCO_US_CITIZEN"
                lccode = lccode & ", a.DCO_SH_US_RESIDENT, a.DCO_SH_US_PERM_RESIDENT, a.DCO_SH_US_CITIZEN"
                lccode = lccode & ", a.DCO_TH_US_RESIDENT, a.DCO_TH_US_PERM_RESIDENT, a.DCO_TH_US_CITIZEN"
                ' Each appended value first has every single quote doubled, so it can sit inside a
                ' quoted SQL literal without ending it. The category is also upper-cased before
                ' doubling. For example, a category of a'b becomes A''B.
                lccode = lccode & Replace(UCase(lcuccclientcategory), "'", "''")
                ' The same category text is appended a second and a third time in exactly the same
                ' way, so all three copies carry identical doubled quotes and case.
                lccode = lccode & Replace(UCase(lcuccclientcategory), "'", "''")
                lccode = lccode & Replace(UCase(lcuccclientcategory), "'", "''")
                ' ccomclno gets only quote doubling, not upper-casing. For example, ab'1 is
                ' appended as ab''1.
                lccode = lccode & Replace(ccomclno, "'", "''")
            Else
                ' In modify mode no column list is written first. lccode is still the empty string
                ' from its declaration, so it ends up holding just the three category copies and
                ' ccomclno, in that order.
                lccode = lccode & Replace(UCase(lcuccclientcategory), "'", "''")
                lccode = lccode & Replace(UCase(lcuccclientcategory), "'", "''")
                lccode = lccode & Replace(UCase(lcuccclientcategory), "'", "''")
                lccode = lccode & Replace(ccomclno, "'", "''")
            End If

            ' Encryption runs only while gsEncryptSql is empty. Otherwise the text goes to
            ' getDataTable exactly as built, and gsEncryptSql is passed alongside it in both
            ' cases.
            If gsEncryptSql = "" Then
                ' Rnd returns a Single from 0 up to but not including 1. Its string form is saved
                ' in gsSqlRandomNo for other code to read and is also appended to the query text.
                ' As a result, the plain text normally varies between calls with the same client
                ' values.
                gsSqlRandomNo = CStr(Rnd())
                lccode = lccode & gsSqlRandomNo
                ' The plain text is logged at Debug level before EncryptSql is called, and the
                ' encrypted result is logged after. One call therefore leaves both forms in the
                ' log, in that order.
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, lccode)
                ' The encrypted string replaces lccode, so from here on only the encrypted form
                ' reaches getDataTable.
                lccode = CCMService.Common.CommonCryptoEngine.EncryptSql(lccode, "<sql-encryption-key>")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, lccode)
            End If

            ' lotrnsaction(0) must exist, because indexing an empty or missing array throws and
            ' the Catch logs it. orclcon is passed in both connection positions. lcdecision and
            ' gsEncryptSql are passed as they stand.
            Dim lotab As DataTable = lrepOrcldb.getDataTable(lccode, orclcon, orclcon, lotrnsaction(0), lcdecision, gsEncryptSql)
            ' A Nothing result or a table with zero rows leaves every editor untouched. With
            ' several rows, only Rows(0) is used and the rest are ignored.
            If Not lotab Is Nothing Then
                If lotab.Rows.Count > 0 Then
                    ' Lookup editors get the same string as both EditValue and Text. ToString on a
                    ' database null yields an empty string, so a null column clears the editor
                    ' instead of throwing.
                    loUsrFATCADet.leFatcaDataSource.EditValue = lotab.Rows(0)("DCO_FATCA_DATASOURCE").ToString.Trim
                    loUsrFATCADet.leFatcaDataSource.Text = lotab.Rows(0)("DCO_FATCA_DATASOURCE").ToString.Trim

                    loUsrFATCADet.leFatcaAddressType.EditValue = lotab.Rows(0)("DCO_FATCA_ADDRTYPE").ToString.Trim
                    loUsrFATCADet.leFatcaAddressType.Text = lotab.Rows(0)("DCO_FATCA_ADDRTYPE").ToString.Trim

                    ' Plain text boxes get only Text. The first holder's place of birth is
                    ' trimmed, like the other first-holder lookups in this block.
                    loUsrFATCADet.ctxtFatcaPlaceofBirth.Text = lotab.Rows(0)("DCO_PLACEOFBIRTH").ToString.Trim
                    loUsrFATCADet.leFatcaCountryofBirth.EditValue = lotab.Rows(0)("DCO_FATCA_COUNTRY_BIRTH").ToString.Trim
                    loUsrFATCADet.leFatcaCountryofBirth.Text = lotab.Rows(0)("DCO_FATCA_COUNTRY_BIRTH").ToString.Trim
                    loUsrFATCADet.leFatcaTaxResidence1.EditValue = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE1").ToString.Trim
                    loUsrFATCADet.leFatcaTaxResidence1.Text = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE1").ToString.Trim
                    ' The identification type for slot 1 decides how the taxpayer number is shown.
                    ' "TIN", in any case, sends DCO_FATCA_TAXPYR_ID_NO1 through Decrypt with the
                    ' key argument; any other type, including empty, copies the stored text. The
                    ' decision reads the row, not the editor, so the ID proof assignment that
                    ' follows can stay in either position.
                    If lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE1").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTaxPayID1.Text = Decrypt(lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO1").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTaxPayID1.Text = lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO1").ToString.Trim
                    End If
                    loUsrFATCADet.leFatcaIDProof1.EditValue = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE1").ToString.Trim
                    loUsrFATCADet.leFatcaIDProof1.Text = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE1").ToString.Trim

                    ' Slots 2, 3 and 4 follow the same rule. Each slot's own
                    ' DCO_FATCA_IDENTIFICATION_TYPEn alone decides whether its
                    ' DCO_FATCA_TAXPYR_ID_NOn is decrypted. For example, TIN in slot 2 and PAN in
                    ' slot 3 decrypt only the second number.
                    loUsrFATCADet.leFatcaTaxResidence2.EditValue = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE2").ToString.Trim
                    loUsrFATCADet.leFatcaTaxResidence2.Text = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE2").ToString.Trim
                    If lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE2").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTaxPayID2.Text = Decrypt(lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO2").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTaxPayID2.Text = lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO2").ToString.Trim
                    End If
                    loUsrFATCADet.leFatcaIDProof2.EditValue = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE2").ToString.Trim
                    loUsrFATCADet.leFatcaIDProof2.Text = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE2").ToString.Trim

                    loUsrFATCADet.leFatcaTaxResidence3.EditValue = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE3").ToString.Trim
                    loUsrFATCADet.leFatcaTaxResidence3.Text = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE3").ToString.Trim
                    If lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE3").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTaxPayID3.Text = Decrypt(lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO3").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTaxPayID3.Text = lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO3").ToString.Trim
                    End If
                    loUsrFATCADet.leFatcaIDProof3.EditValue = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE3").ToString.Trim
                    loUsrFATCADet.leFatcaIDProof3.Text = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE3").ToString.Trim

                    loUsrFATCADet.leFatcaTaxResidence4.EditValue = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE4").ToString.Trim
                    loUsrFATCADet.leFatcaTaxResidence4.Text = lotab.Rows(0)("DCO_FATCA_TAX_RESIDENCE4").ToString.Trim
                    If lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE4").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTaxPayID4.Text = Decrypt(lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO4").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTaxPayID4.Text = lotab.Rows(0)("DCO_FATCA_TAXPYR_ID_NO4").ToString.Trim
                    End If
                    loUsrFATCADet.leFatcaIDProof4.EditValue = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE4").ToString.Trim
                    loUsrFATCADet.leFatcaIDProof4.Text = lotab.Rows(0)("DCO_FATCA_IDENTIFICATION_TYPE4").ToString.Trim

                    ' Source of wealth, corporate services, tax exempt code, FFI flag, exchange
                    ' list and category are copied one to one. There is no dependent list filling
                    ' in the first-holder part.
                    loUsrFATCADet.leFatcaSourceWealth.EditValue = lotab.Rows(0)("DCO_FATCA_SOURCE_WEALTH").ToString.Trim
                    loUsrFATCADet.leFatcaSourceWealth.Text = lotab.Rows(0)("DCO_FATCA_SOURCE_WEALTH").ToString.Trim
                    loUsrFATCADet.leFatcaCorporateService.EditValue = lotab.Rows(0)("DCO_FATCA_CORPORATE_SERVICES").ToString.Trim
                    loUsrFATCADet.leFatcaCorporateService.Text = lotab.Rows(0)("DCO_FATCA_CORPORATE_SERVICES").ToString.Trim
                    loUsrFATCADet.leFatcaTaxexemptcode.EditValue = lotab.Rows(0)("DCO_FATCA_TAX_EXEMPT_CODE").ToString.Trim
                    loUsrFATCADet.leFatcaTaxexemptcode.Text = lotab.Rows(0)("DCO_FATCA_TAX_EXEMPT_CODE").ToString.Trim
                    loUsrFATCADet.leFatcaFFIFlag.EditValue = lotab.Rows(0)("DCO_FATCA_FFI_FLAG").ToString.Trim
                    loUsrFATCADet.leFatcaFFIFlag.Text = lotab.Rows(0)("DCO_FATCA_FFI_FLAG").ToString.Trim
                    loUsrFATCADet.ctxtFatcaGIINNo.Text = lotab.Rows(0)("DCO_FATCA_GIIN_NO").ToString.Trim
                    loUsrFATCADet.ctxtFatcaNatureofBusiness.Text = lotab.Rows(0)("DCO_FATCA_NATUREOFBUSINESS").ToString.Trim
                    loUsrFATCADet.leFatcaExchangeList.EditValue = lotab.Rows(0)("DCO_FATCA_EXCHANGE_LIST").ToString.Trim
                    loUsrFATCADet.leFatcaExchangeList.Text = lotab.Rows(0)("DCO_FATCA_EXCHANGE_LIST").ToString.Trim
                    loUsrFATCADet.leFatcaUccCategory.EditValue = lotab.Rows(0)("DCO_FATCA_UCC_CATEGORY").ToString.Trim
                    loUsrFATCADet.leFatcaUccCategory.Text = lotab.Rows(0)("DCO_FATCA_UCC_CATEGORY").ToString.Trim


                    ' From here on, many assignments omit Trim. Leading or trailing spaces stored
                    ' in these columns therefore reach the editors unchanged, unlike the trimmed
                    ' first-holder fields above.
                    loUsrFATCADet.ctxtfatcaFHBirthCity.Text = lotab.Rows(0)("DCO_FH_BIRTHCITY").ToString
                    loUsrFATCADet.ctxtfatcaFHcountrycode.Text = lotab.Rows(0)("DCO_FH_PLACEOFBIRTH_COUNTRYCODE").ToString

                    ' DCO_SH_PLACEOFBIRTH fills lefatcaSHCountry here, untrimmed. Further down it
                    ' also fills ctxtFatcaSHPlaceofBirth, trimmed, so both editors show the same
                    ' stored place apart from surrounding spaces.
                    loUsrFATCADet.lefatcaSHNationality.EditValue = lotab.Rows(0)("DCO_SH_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaSHNationality.Text = lotab.Rows(0)("DCO_SH_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaSHCountry.EditValue = lotab.Rows(0)("DCO_SH_PLACEOFBIRTH").ToString
                    loUsrFATCADet.lefatcaSHCountry.Text = lotab.Rows(0)("DCO_SH_PLACEOFBIRTH").ToString
                    loUsrFATCADet.ctxtfatcaSHcountrycode.Text = lotab.Rows(0)("DCO_SH_PLACEOFBIRTH_COUNTRYCODE").ToString
                    loUsrFATCADet.ctxtfatcaSHBirthCity.Text = lotab.Rows(0)("DCO_SH_BIRTHCITY").ToString

                    ' The third holder's nationality, birth country, country code and birth city
                    ' follow the same pattern from the DCO_TH_ columns.
                    loUsrFATCADet.lefatcaTHNationality.EditValue = lotab.Rows(0)("DCO_TH_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaTHNationality.Text = lotab.Rows(0)("DCO_TH_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaTHCountry.EditValue = lotab.Rows(0)("DCO_TH_PLACEOFBIRTH").ToString
                    loUsrFATCADet.lefatcaTHCountry.Text = lotab.Rows(0)("DCO_TH_PLACEOFBIRTH").ToString
                    loUsrFATCADet.ctxtfatcaTHcountrycode.Text = lotab.Rows(0)("DCO_TH_PLACEOFBIRTH_COUNTRYCODE").ToString
                    loUsrFATCADet.ctxtfatcaTHBirthCity.Text = lotab.Rows(0)("DCO_TH_BIRTHCITY").ToString

                    ' Guardian details come from the DCO_GU_ columns. Nationality and birth
                    ' country go to lookups, and country code and birth city go to text boxes.
                    loUsrFATCADet.lefatcaGuarNationality.EditValue = lotab.Rows(0)("DCO_GU_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaGuarNationality.Text = lotab.Rows(0)("DCO_GU_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaGuarCountry.EditValue = lotab.Rows(0)("DCO_GU_PLACEOFBIRTH").ToString
                    loUsrFATCADet.lefatcaGuarCountry.Text = lotab.Rows(0)("DCO_GU_PLACEOFBIRTH").ToString
                    loUsrFATCADet.ctxtfatcaGuarcountrycode.Text = lotab.Rows(0)("DCO_GU_PLACEOFBIRTH_COUNTRYCODE").ToString
                    loUsrFATCADet.ctxtfatcaGuarBirthCity.Text = lotab.Rows(0)("DCO_GU_BIRTHCITY").ToString

                    ' Only the text "Y", or "y" since case is ignored, checks the box. "N", an
                    ' empty string from a null, or any other text unchecks it. Every run therefore
                    ' sets the box explicitly rather than leaving an earlier state.
                    If lotab.Rows(0)("DCO_US_RESIDENT").ToString = "Y" Then
                        loUsrFATCADet.chkFatcaUSResident.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkFatcaUSResident.CheckState = CheckState.Unchecked
                    End If

                    If lotab.Rows(0)("DCO_US_PERM_RESIDENT").ToString = "Y" Then
                        loUsrFATCADet.chkFatcaUSPermResident.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkFatcaUSPermResident.CheckState = CheckState.Unchecked
                    End If

                    If lotab.Rows(0)("DCO_US_CITIZEN").ToString = "Y" Then
                        loUsrFATCADet.chkFatcaUSCitizen.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkFatcaUSCitizen.CheckState = CheckState.Unchecked
                    End If


                    ' Reasons for each of the four residence slots are copied untrimmed into both
                    ' EditValue and Text of their lookups.
                    loUsrFATCADet.leTaxPayReason1.EditValue = lotab.Rows(0)("DCO_REASON_TAX_PAY1").ToString
                    loUsrFATCADet.leTaxPayReason1.Text = lotab.Rows(0)("DCO_REASON_TAX_PAY1").ToString
                    loUsrFATCADet.leTaxPayReason2.EditValue = lotab.Rows(0)("DCO_REASON_TAX_PAY2").ToString
                    loUsrFATCADet.leTaxPayReason2.Text = lotab.Rows(0)("DCO_REASON_TAX_PAY2").ToString
                    loUsrFATCADet.leTaxPayReason3.EditValue = lotab.Rows(0)("DCO_REASON_TAX_PAY3").ToString
                    loUsrFATCADet.leTaxPayReason3.Text = lotab.Rows(0)("DCO_REASON_TAX_PAY3").ToString
                    loUsrFATCADet.leTaxPayReason4.EditValue = lotab.Rows(0)("DCO_REASON_TAX_PAY4").ToString
                    loUsrFATCADet.leTaxPayReason4.Text = lotab.Rows(0)("DCO_REASON_TAX_PAY4").ToString


                    loUsrFATCADet.ctxtFatcaTaxpay1remark.Text = lotab.Rows(0)("DCO_TAXPAY1_REMARK").ToString
                    loUsrFATCADet.ctxtFatcaTaxpay2remark.Text = lotab.Rows(0)("DCO_TAXPAY2_REMARK").ToString
                    loUsrFATCADet.ctxtFatcaTaxpay3remark.Text = lotab.Rows(0)("DCO_TAXPAY3_REMARK").ToString
                    loUsrFATCADet.ctxtFatcaTaxpay4remark.Text = lotab.Rows(0)("DCO_TAXPAY4_REMARK").ToString

                    ' IsDate is False for a database null or for text that does not parse as a
                    ' date, and then the picker's Text is cleared. Otherwise the column value is
                    ' converted implicitly to Date and assigned to DateTime.
                    If IsDate(lotab.Rows(0)("DCO_CRS_DECLARATION_DT")) = False Then
                        loUsrFATCADet.ddpCRSDeclaration.Text = ""
                    Else
                        loUsrFATCADet.ddpCRSDeclaration.DateTime = lotab.Rows(0)("DCO_CRS_DECLARATION_DT")
                    End If

                    'agent
                    loUsrFATCADet.lefatcaPOANationality.EditValue = lotab.Rows(0)("DCO_FATCA_POA_NATIONALITY").ToString
                    ' Agent details come from the DCO_FATCA_POA_ columns. Nationality and country
                    ' go to lookups, while the ISO country code and city go to text boxes.
                    loUsrFATCADet.lefatcaPOANationality.Text = lotab.Rows(0)("DCO_FATCA_POA_NATIONALITY").ToString
                    loUsrFATCADet.lefatcaPOACountry.EditValue = lotab.Rows(0)("DCO_FATCA_POA_COUNTRY").ToString
                    loUsrFATCADet.lefatcaPOACountry.Text = lotab.Rows(0)("DCO_FATCA_POA_COUNTRY").ToString
                    loUsrFATCADet.ctxtfatcaPOAcountrycode.Text = lotab.Rows(0)("DCO_FATCA_POA_ISO_COUNTRY").ToString
                    loUsrFATCADet.ctxtfatcaPOABirthCity.Text = lotab.Rows(0)("DCO_FATCA_POA_CITY").ToString

                    'second holder
                    loUsrFATCADet.leFatcaSHDataSource.EditValue = lotab.Rows(0)("DCO_SH_FATCA_DATASOURCE").ToString.Trim
                    ' The second-holder block starts here. Data source and address type are
                    ' trimmed and set as both EditValue and Text.
                    loUsrFATCADet.leFatcaSHDataSource.Text = lotab.Rows(0)("DCO_SH_FATCA_DATASOURCE").ToString.Trim
                    loUsrFATCADet.leFatcaSHAddressType.EditValue = lotab.Rows(0)("DCO_SH_FATCA_ADDRTYPE").ToString.Trim
                    loUsrFATCADet.leFatcaSHAddressType.Text = lotab.Rows(0)("DCO_SH_FATCA_ADDRTYPE").ToString.Trim

                    loUsrFATCADet.ctxtFatcaSHPlaceofBirth.Text = lotab.Rows(0)("DCO_SH_PLACEOFBIRTH").ToString.Trim


                    ' The four second-holder residence countries come from DCO_SH_RES_COUNTRY1 to
                    ' DCO_SH_RES_COUNTRY4, each in its own lookup.
                    loUsrFATCADet.leFatcaSHTaxResidence1.EditValue = lotab.Rows(0)("DCO_SH_RES_COUNTRY1").ToString.Trim
                    loUsrFATCADet.leFatcaSHTaxResidence1.Text = lotab.Rows(0)("DCO_SH_RES_COUNTRY1").ToString.Trim

                    loUsrFATCADet.leFatcaSHTaxResidence2.EditValue = lotab.Rows(0)("DCO_SH_RES_COUNTRY2").ToString.Trim
                    loUsrFATCADet.leFatcaSHTaxResidence2.Text = lotab.Rows(0)("DCO_SH_RES_COUNTRY2").ToString.Trim

                    loUsrFATCADet.leFatcaSHTaxResidence3.EditValue = lotab.Rows(0)("DCO_SH_RES_COUNTRY3").ToString.Trim
                    loUsrFATCADet.leFatcaSHTaxResidence3.Text = lotab.Rows(0)("DCO_SH_RES_COUNTRY3").ToString.Trim
                    loUsrFATCADet.leFatcaSHTaxResidence4.EditValue = lotab.Rows(0)("DCO_SH_RES_COUNTRY4").ToString.Trim
                    loUsrFATCADet.leFatcaSHTaxResidence4.Text = lotab.Rows(0)("DCO_SH_RES_COUNTRY4").ToString.Trim

                    ' For the second holder, the decision column is DCO_SH_IDPROOFn, whereas the
                    ' first holder uses DCO_FATCA_IDENTIFICATION_TYPEn. A "TIN" proof in slot 1
                    ' decrypts DCO_SH_TAXPYR_ID_NO1 only; the other slots decide independently.
                    If lotab.Rows(0)("DCO_SH_IDPROOF1").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = Decrypt(lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO1").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaSHTaxPayID1.Text = lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO1").ToString.Trim
                    End If

                    ' The same per-slot test applies to slots 2, 3 and 4. A proof such as an empty
                    ' string leaves the stored number as shown text.
                    If lotab.Rows(0)("DCO_SH_IDPROOF2").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaSHTaxPayID2.Text = Decrypt(lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO2").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaSHTaxPayID2.Text = lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO2").ToString.Trim
                    End If
                    If lotab.Rows(0)("DCO_SH_IDPROOF3").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaSHTaxPayID3.Text = Decrypt(lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO3").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaSHTaxPayID3.Text = lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO3").ToString.Trim
                    End If

                    If lotab.Rows(0)("DCO_SH_IDPROOF4").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaSHTaxPayID4.Text = Decrypt(lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO4").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaSHTaxPayID4.Text = lotab.Rows(0)("DCO_SH_TAXPYR_ID_NO4").ToString.Trim
                    End If


                    ' The proof lookups are filled after the taxpayer numbers. This order is
                    ' harmless, because the decrypt decision above came from the row and not from
                    ' these editors.
                    loUsrFATCADet.leFatcaSHIDProof1.EditValue = lotab.Rows(0)("DCO_SH_IDPROOF1").ToString.Trim
                    loUsrFATCADet.leFatcaSHIDProof1.Text = lotab.Rows(0)("DCO_SH_IDPROOF1").ToString.Trim


                    loUsrFATCADet.leFatcaSHIDProof2.EditValue = lotab.Rows(0)("DCO_SH_IDPROOF2").ToString.Trim
                    loUsrFATCADet.leFatcaSHIDProof2.Text = lotab.Rows(0)("DCO_SH_IDPROOF2").ToString.Trim

                    loUsrFATCADet.leFatcaSHIDProof3.EditValue = lotab.Rows(0)("DCO_SH_IDPROOF3").ToString.Trim
                    loUsrFATCADet.leFatcaSHIDProof3.Text = lotab.Rows(0)("DCO_SH_IDPROOF3").ToString.Trim


                    loUsrFATCADet.leFatcaSHIDProof4.EditValue = lotab.Rows(0)("DCO_SH_IDPROOF4").ToString.Trim
                    loUsrFATCADet.leFatcaSHIDProof4.Text = lotab.Rows(0)("DCO_SH_IDPROOF4").ToString.Trim


                    ' The remaining second-holder entity fields are trimmed and copied one to one,
                    ' mirroring the first-holder set.
                    loUsrFATCADet.leFatcaSHSourceWealth.EditValue = lotab.Rows(0)("DCO_SH_SOURCE_WEALTH").ToString.Trim
                    loUsrFATCADet.leFatcaSHSourceWealth.Text = lotab.Rows(0)("DCO_SH_SOURCE_WEALTH").ToString.Trim

                    loUsrFATCADet.leFatcaSHCorporateService.EditValue = lotab.Rows(0)("DCO_SH_CORPORATE_SERVICES").ToString.Trim
                    loUsrFATCADet.leFatcaSHCorporateService.Text = lotab.Rows(0)("DCO_SH_CORPORATE_SERVICES").ToString.Trim

                    loUsrFATCADet.leFatcaSHTaxexemptcode.EditValue = lotab.Rows(0)("DCO_SH_TAX_EXEMPT_CODE").ToString.Trim
                    loUsrFATCADet.leFatcaSHTaxexemptcode.Text = lotab.Rows(0)("DCO_SH_TAX_EXEMPT_CODE").ToString.Trim
                    loUsrFATCADet.leFatcaSHFFIFlag.EditValue = lotab.Rows(0)("DCO_SH_FFI_FLAG").ToString.Trim
                    loUsrFATCADet.leFatcaSHFFIFlag.Text = lotab.Rows(0)("DCO_SH_FFI_FLAG").ToString.Trim
                    loUsrFATCADet.ctxtFatcaSHGIINNo.Text = lotab.Rows(0)("DCO_SH_GIIN_NO").ToString.Trim
                    loUsrFATCADet.ctxtFatcaSHNatureofBusiness.Text = lotab.Rows(0)("DCO_SH_NATUREOFBUSINESS").ToString.Trim
                    loUsrFATCADet.leFatcaSHExchangeList.EditValue = lotab.Rows(0)("DCO_SH_EXCHANGE_LIST").ToString.Trim
                    loUsrFATCADet.leFatcaSHExchangeList.Text = lotab.Rows(0)("DCO_SH_EXCHANGE_LIST").ToString.Trim
                    loUsrFATCADet.leFatcaSHUccCategory.EditValue = lotab.Rows(0)("DCO_SH_UCC_CATEGORY").ToString.Trim
                    loUsrFATCADet.leFatcaSHUccCategory.Text = lotab.Rows(0)("DCO_SH_UCC_CATEGORY").ToString.Trim
                    'third holder
                    loUsrFATCADet.leFatcaTHDataSource.EditValue = lotab.Rows(0)("DCO_TH_FATCA_DATASOURCE").ToString.Trim
                    ' The third-holder block mirrors the second holder, reading the DCO_TH_
                    ' columns with the same trimming.
                    loUsrFATCADet.leFatcaTHDataSource.Text = lotab.Rows(0)("DCO_TH_FATCA_DATASOURCE").ToString.Trim

                    loUsrFATCADet.leFatcaTHAddressType.EditValue = lotab.Rows(0)("DCO_TH_FATCA_ADDRTYPE").ToString.Trim
                    loUsrFATCADet.leFatcaTHAddressType.Text = lotab.Rows(0)("DCO_TH_FATCA_ADDRTYPE").ToString.Trim


                    loUsrFATCADet.ctxtFatcaTHPlaceofBirth.Text = lotab.Rows(0)("DCO_TH_PLACEOFBIRTH").ToString.Trim


                    loUsrFATCADet.leFatcaTHTaxResidence1.EditValue = lotab.Rows(0)("DCO_TH_RES_COUNTRY1").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxResidence1.Text = lotab.Rows(0)("DCO_TH_RES_COUNTRY1").ToString.Trim

                    loUsrFATCADet.leFatcaTHTaxResidence2.EditValue = lotab.Rows(0)("DCO_TH_RES_COUNTRY2").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxResidence2.Text = lotab.Rows(0)("DCO_TH_RES_COUNTRY2").ToString.Trim

                    loUsrFATCADet.leFatcaTHTaxResidence3.EditValue = lotab.Rows(0)("DCO_TH_RES_COUNTRY3").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxResidence3.Text = lotab.Rows(0)("DCO_TH_RES_COUNTRY3").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxResidence4.EditValue = lotab.Rows(0)("DCO_TH_RES_COUNTRY4").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxResidence4.Text = lotab.Rows(0)("DCO_TH_RES_COUNTRY4").ToString.Trim


                    ' The third holder's numbers use DCO_TH_IDPROOFn as the decision. "TIN" in any
                    ' case means Decrypt, anything else means the stored text.
                    If lotab.Rows(0)("DCO_TH_IDPROOF1").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = Decrypt(lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO1").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTHTaxPayID1.Text = lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO1").ToString.Trim
                    End If

                    If lotab.Rows(0)("DCO_TH_IDPROOF2").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTHTaxPayID2.Text = Decrypt(lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO2").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTHTaxPayID2.Text = lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO2").ToString.Trim
                    End If

                    If lotab.Rows(0)("DCO_TH_IDPROOF3").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTHTaxPayID3.Text = Decrypt(lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO3").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTHTaxPayID3.Text = lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO3").ToString.Trim
                    End If

                    If lotab.Rows(0)("DCO_TH_IDPROOF4").ToString.Trim = "TIN" Then
                        loUsrFATCADet.ctxtFatcaTHTaxPayID4.Text = Decrypt(lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO4").ToString.Trim, "<decryption-key>")
                    Else
                        loUsrFATCADet.ctxtFatcaTHTaxPayID4.Text = lotab.Rows(0)("DCO_TH_TAXPYR_ID_NO4").ToString.Trim
                    End If
                    ' The third-holder proof lookups are assigned after the numbers, for the same
                    ' reason as for the second holder.
                    loUsrFATCADet.leFatcaTHIDProof1.EditValue = lotab.Rows(0)("DCO_TH_IDPROOF1").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof1.Text = lotab.Rows(0)("DCO_TH_IDPROOF1").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof2.EditValue = lotab.Rows(0)("DCO_TH_IDPROOF2").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof2.Text = lotab.Rows(0)("DCO_TH_IDPROOF2").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof3.EditValue = lotab.Rows(0)("DCO_TH_IDPROOF3").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof3.Text = lotab.Rows(0)("DCO_TH_IDPROOF3").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof4.EditValue = lotab.Rows(0)("DCO_TH_IDPROOF4").ToString.Trim
                    loUsrFATCADet.leFatcaTHIDProof4.Text = lotab.Rows(0)("DCO_TH_IDPROOF4").ToString.Trim

                    loUsrFATCADet.leFatcaTHSourceWealth.EditValue = lotab.Rows(0)("DCO_TH_SOURCE_WEALTH").ToString.Trim
                    loUsrFATCADet.leFatcaTHSourceWealth.Text = lotab.Rows(0)("DCO_TH_SOURCE_WEALTH").ToString.Trim

                    loUsrFATCADet.leFatcaTHCorporateService.EditValue = lotab.Rows(0)("DCO_TH_CORPORATE_SERVICES").ToString.Trim
                    loUsrFATCADet.leFatcaTHCorporateService.Text = lotab.Rows(0)("DCO_TH_CORPORATE_SERVICES").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxexemptcode.EditValue = lotab.Rows(0)("DCO_TH_TAX_EXEMPT_CODE").ToString.Trim
                    loUsrFATCADet.leFatcaTHTaxexemptcode.Text = lotab.Rows(0)("DCO_TH_TAX_EXEMPT_CODE").ToString.Trim

                    loUsrFATCADet.leFatcaTHFFIFlag.EditValue = lotab.Rows(0)("DCO_TH_FFI_FLAG").ToString.Trim
                    loUsrFATCADet.leFatcaTHFFIFlag.Text = lotab.Rows(0)("DCO_TH_FFI_FLAG").ToString.Trim

                    loUsrFATCADet.ctxtFatcaTHGIINNo.Text = lotab.Rows(0)("DCO_TH_GIIN_NO").ToString.Trim
                    loUsrFATCADet.ctxtFatcaTHNatureofBusiness.Text = lotab.Rows(0)("DCO_TH_NATUREOFBUSINESS").ToString.Trim

                    loUsrFATCADet.leFatcaTHExchangeList.EditValue = lotab.Rows(0)("DCO_TH_EXCHANGE_LIST").ToString.Trim
                    loUsrFATCADet.leFatcaTHExchangeList.Text = lotab.Rows(0)("DCO_TH_EXCHANGE_LIST").ToString.Trim

                    loUsrFATCADet.leFatcaTHUccCategory.EditValue = lotab.Rows(0)("DCO_TH_UCC_CATEGORY").ToString.Trim
                    loUsrFATCADet.leFatcaTHUccCategory.Text = lotab.Rows(0)("DCO_TH_UCC_CATEGORY").ToString.Trim

                    ' The second-holder US flags are set here, after the third-holder lookups.
                    ' Because each box reads its own row column, this position does not affect the
                    ' result.
                    If lotab.Rows(0)("DCO_SH_US_RESIDENT").ToString = "Y" Then
                        loUsrFATCADet.chkSHFatcaUSResident.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkSHFatcaUSResident.CheckState = CheckState.Unchecked
                    End If

                    If lotab.Rows(0)("DCO_SH_US_PERM_RESIDENT").ToString = "Y" Then
                        loUsrFATCADet.chkSHFatcaUSPermResident.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkSHFatcaUSPermResident.CheckState = CheckState.Unchecked
                    End If

                    If lotab.Rows(0)("DCO_SH_US_CITIZEN").ToString = "Y" Then
                        loUsrFATCADet.chkSHFatcaUSCitizen.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkSHFatcaUSCitizen.CheckState = CheckState.Unchecked
                    End If


                    ' Second-holder reasons and remarks are copied untrimmed, following the same
                    ' slot numbering as the residences.
                    loUsrFATCADet.leSHTaxPayReason1.EditValue = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY1").ToString
                    loUsrFATCADet.leSHTaxPayReason1.Text = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY1").ToString
                    loUsrFATCADet.leSHTaxPayReason2.EditValue = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY2").ToString
                    loUsrFATCADet.leSHTaxPayReason2.Text = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY2").ToString
                    loUsrFATCADet.leSHTaxPayReason3.EditValue = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY3").ToString
                    loUsrFATCADet.leSHTaxPayReason3.Text = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY3").ToString
                    loUsrFATCADet.leSHTaxPayReason4.EditValue = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY4").ToString
                    loUsrFATCADet.leSHTaxPayReason4.Text = lotab.Rows(0)("DCO_SH_REASON_TAX_PAY4").ToString


                    loUsrFATCADet.ctxtSHFatcaTaxpay1remark.Text = lotab.Rows(0)("DCO_SH_TAXPAY1_REMARK").ToString
                    loUsrFATCADet.ctxtSHFatcaTaxpay2remark.Text = lotab.Rows(0)("DCO_SH_TAXPAY2_REMARK").ToString
                    loUsrFATCADet.ctxtSHFatcaTaxpay3remark.Text = lotab.Rows(0)("DCO_SH_TAXPAY3_REMARK").ToString
                    loUsrFATCADet.ctxtSHFatcaTaxpay4remark.Text = lotab.Rows(0)("DCO_SH_TAXPAY4_REMARK").ToString

                    ' The same null and unparseable-date rule applies to the second holder's CRS
                    ' declaration picker.
                    If IsDate(lotab.Rows(0)("DCO_CRS_SH_DECLARATION_DT")) = False Then
                        loUsrFATCADet.ddpSHCRSDeclaration.Text = ""
                    Else
                        loUsrFATCADet.ddpSHCRSDeclaration.DateTime = lotab.Rows(0)("DCO_CRS_SH_DECLARATION_DT")
                    End If

                    ' The third-holder US flags use the same exact "Y" test. Anything else
                    ' unchecks the box.
                    If lotab.Rows(0)("DCO_TH_US_RESIDENT").ToString = "Y" Then
                        loUsrFATCADet.chkTHFatcaUSResident.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkTHFatcaUSResident.CheckState = CheckState.Unchecked
                    End If

                    If lotab.Rows(0)("DCO_TH_US_PERM_RESIDENT").ToString = "Y" Then
                        loUsrFATCADet.chkTHFatcaUSPermResident.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkTHFatcaUSPermResident.CheckState = CheckState.Unchecked
                    End If

                    If lotab.Rows(0)("DCO_TH_US_CITIZEN").ToString = "Y" Then
                        loUsrFATCADet.chkTHFatcaUSCitizen.CheckState = CheckState.Checked
                    Else
                        loUsrFATCADet.chkTHFatcaUSCitizen.CheckState = CheckState.Unchecked
                    End If


                    ' Third-holder reasons and remarks are copied untrimmed.
                    loUsrFATCADet.leTHTaxPayReason1.EditValue = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY1").ToString
                    loUsrFATCADet.leTHTaxPayReason1.Text = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY1").ToString
                    loUsrFATCADet.leTHTaxPayReason2.EditValue = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY2").ToString
                    loUsrFATCADet.leTHTaxPayReason2.Text = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY2").ToString
                    loUsrFATCADet.leTHTaxPayReason3.EditValue = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY3").ToString
                    loUsrFATCADet.leTHTaxPayReason3.Text = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY3").ToString
                    loUsrFATCADet.leTHTaxPayReason4.EditValue = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY4").ToString
                    loUsrFATCADet.leTHTaxPayReason4.Text = lotab.Rows(0)("DCO_TH_REASON_TAX_PAY4").ToString


                    loUsrFATCADet.ctxtTHFatcaTaxpay1remark.Text = lotab.Rows(0)("DCO_TH_TAXPAY1_REMARK").ToString
                    loUsrFATCADet.ctxtTHFatcaTaxpay2remark.Text = lotab.Rows(0)("DCO_TH_TAXPAY2_REMARK").ToString
                    loUsrFATCADet.ctxtTHFatcaTaxpay3remark.Text = lotab.Rows(0)("DCO_TH_TAXPAY3_REMARK").ToString
                    loUsrFATCADet.ctxtTHFatcaTaxpay4remark.Text = lotab.Rows(0)("DCO_TH_TAXPAY4_REMARK").ToString

                    ' The third holder's declaration picker is cleared unless the column holds a
                    ' valid date.
                    If IsDate(lotab.Rows(0)("DCO_CRS_TH_DECLARATION_DT")) = False Then
                        loUsrFATCADet.ddpTHCRSDeclaration.Text = ""
                    Else
                        loUsrFATCADet.ddpTHCRSDeclaration.DateTime = lotab.Rows(0)("DCO_CRS_TH_DECLARATION_DT")
                    End If


                    'noninddetails
                    loUsrFATCADet.leFatcaCountryofReg.EditValue = lotab.Rows(0)("DCO_TAXPAY_CTRY_REG").ToString
                    ' The non-individual section starts with the country of registration, taken
                    ' from DCO_TAXPAY_CTRY_REG.
                    loUsrFATCADet.leFatcaCountryofReg.Text = lotab.Rows(0)("DCO_TAXPAY_CTRY_REG").ToString

                    loUsrFATCADet.leFatcaNonIndFFiflag.EditValue = lotab.Rows(0)("DCO_NON_IND_FFI_FLAG").ToString
                    loUsrFATCADet.leFatcaNonIndFFiflag.Text = lotab.Rows(0)("DCO_NON_IND_FFI_FLAG").ToString

                    ' The flag Text just assigned picks the filler. Exactly "FFI", in any case,
                    ' calls FillFatcaNonffiCategoryFI; anything else, including empty, calls
                    ' FillFatcaNonffiCategoryNFI. The filler runs before leFatcaFFiCategory gets
                    ' its value, so keep the category assignment below this choice.
                    If loUsrFATCADet.leFatcaNonIndFFiflag.Text = "FFI" Then
                        FillFatcaNonffiCategoryFI()
                    Else
                        FillFatcaNonffiCategoryNFI()
                    End If
                    loUsrFATCADet.leFatcaFFiCategory.EditValue = lotab.Rows(0)("DCO_NON_IND_ENTITY_CATEGORY").ToString
                    loUsrFATCADet.leFatcaFFiCategory.Text = lotab.Rows(0)("DCO_NON_IND_ENTITY_CATEGORY").ToString

                    loUsrFATCADet.leFatcaEntity.EditValue = lotab.Rows(0)("DCO_CATEGORY_ENTITY").ToString
                    loUsrFATCADet.leFatcaEntity.Text = lotab.Rows(0)("DCO_CATEGORY_ENTITY").ToString

                    ' The same pattern applies to the entity lookup. Its Text decides between
                    ' FillFatcaNonEntityCategoryFFI and FillFatcaNonEntityCategoryNFFI before
                    ' leFatcaEntityCategory is assigned.
                    If loUsrFATCADet.leFatcaEntity.Text = "FFI" Then
                        FillFatcaNonEntityCategoryFFI()
                    Else
                        FillFatcaNonEntityCategoryNFFI()
                    End If

                    ' DCO_ENTITY_CATEGORY goes to leFatcaEntityCategory here. It is also given to
                    ' lenfesubtype further down.
                    loUsrFATCADet.leFatcaEntityCategory.EditValue = lotab.Rows(0)("DCO_ENTITY_CATEGORY").ToString
                    loUsrFATCADet.leFatcaEntityCategory.Text = lotab.Rows(0)("DCO_ENTITY_CATEGORY").ToString

                    loUsrFATCADet.ctxtFatcaNonIndGIINNo.Text = lotab.Rows(0)("DCO_NON_IND_FI_GIIN_NO").ToString

                    loUsrFATCADet.leFatcaStatus.EditValue = lotab.Rows(0)("DCO_NON_IND_STATUS").ToString
                    loUsrFATCADet.leFatcaStatus.Text = lotab.Rows(0)("DCO_NON_IND_STATUS").ToString

                    ' IIf evaluates both branches and returns an Object, which is converted to
                    ' Boolean for Checked. Only "Y", in any case, gives True.
                    loUsrFATCADet.chkW8BENE.Checked = IIf(lotab.Rows(0)("DCO_W8BENE_STATUS").ToString = "Y", True, False)
                    loUsrFATCADet.chkPassiveNFFE.Checked = IIf(lotab.Rows(0)("DCO_REPRESENTATIVE_STATUS").ToString = "Y", True, False)


                    ' The local and global ISIC codes are copied untrimmed into both EditValue and
                    ' Text.
                    loUsrFATCADet.leFatcaFatcalocalISICNo.EditValue = lotab.Rows(0)("DCO_NON_IND_ISIC_LOCAL").ToString
                    loUsrFATCADet.leFatcaFatcalocalISICNo.Text = lotab.Rows(0)("DCO_NON_IND_ISIC_LOCAL").ToString

                    loUsrFATCADet.leFatcaFatcaglobalISICNo.EditValue = lotab.Rows(0)("DCO_NON_IND_ISIC_GLOBAL").ToString
                    loUsrFATCADet.leFatcaFatcaglobalISICNo.Text = lotab.Rows(0)("DCO_NON_IND_ISIC_GLOBAL").ToString

                    ' CRS status, W9, recalcitrant, US indicia and IRS reporting flags use the
                    ' same "Y" test. A null column unchecks each of them.
                    loUsrFATCADet.chkEntityCRS.Checked = IIf(lotab.Rows(0)("DCO_NON_IND_ENT_CRS_STATUS").ToString = "Y", True, False)
                    loUsrFATCADet.chkW9.Checked = IIf(lotab.Rows(0)("DCO_NON_IND_W9_US_PERSON").ToString = "Y", True, False)
                    loUsrFATCADet.chkRecalcitrant.Checked = IIf(lotab.Rows(0)("DCO_IS_RECALCITRANT").ToString = "Y", True, False)
                    loUsrFATCADet.chkDefFATCA.Checked = IIf(lotab.Rows(0)("DCO_CONTAIN_US_INDICIA").ToString = "Y", True, False)
                    loUsrFATCADet.chkReporttoIRS.Checked = IIf(lotab.Rows(0)("DCO_REPORTABLE_TO_IRS").ToString = "Y", True, False)

                    loUsrFATCADet.lenonacholdertype.EditValue = lotab.Rows(0)("DCO_NON_ACC_HOLDER_TYPE").ToString
                    loUsrFATCADet.lenonacholdertype.Text = lotab.Rows(0)("DCO_NON_ACC_HOLDER_TYPE").ToString
                    ' Exactly "Non Account Holder", in any case, calls
                    ' UtilityFatcanonacholdernat2; any other holder type, including empty, calls
                    ' UtilityFatcanonacholdernat1. The call runs before the sub-type below is
                    ' assigned.
                    If loUsrFATCADet.lenonacholdertype.Text = "Non Account Holder" Then
                        loUsrFATCADet.UtilityFatcanonacholdernat2()
                    Else
                        loUsrFATCADet.UtilityFatcanonacholdernat1()
                    End If

                    ' The sub-type lookup gets DCO_NATURE_OF_NFE only after the holder-type
                    ' utility has run.
                    loUsrFATCADet.lenonacholdersubtype.EditValue = lotab.Rows(0)("DCO_NATURE_OF_NFE").ToString
                    loUsrFATCADet.lenonacholdersubtype.Text = lotab.Rows(0)("DCO_NATURE_OF_NFE").ToString

                    '''''''''''''''''''''''populate nature of nfe and nfe sub category
                    If loUsrFATCADet.leFatcaFFiCategory.Text = "NFE" Then
                        ' Runs only when the FFI category text set earlier is "NFE", in any case.
                        ' For any other category, lenfesubtype still receives its value below, but
                        ' without this call first.
                        loUsrFATCADet.UtilityFillFatcanfesubtype()
                    End If
                    ' lenfesubtype receives DCO_ENTITY_CATEGORY, the same column already in
                    ' leFatcaEntityCategory, whether or not the NFE filler ran.
                    loUsrFATCADet.lenfesubtype.EditValue = lotab.Rows(0)("DCO_ENTITY_CATEGORY").ToString
                    loUsrFATCADet.lenfesubtype.Text = lotab.Rows(0)("DCO_ENTITY_CATEGORY").ToString

                    ' The signature date picker follows the same rule: cleared for a null or
                    ' unparseable value, otherwise set from the column.
                    If IsDate(lotab.Rows(0)("DCO_NON_IND_SIGNATURE_DATE")) = False Then
                        loUsrFATCADet.ddpNonSignaturedt.Text = ""
                    Else
                        loUsrFATCADet.ddpNonSignaturedt.DateTime = lotab.Rows(0)("DCO_NON_IND_SIGNATURE_DATE")
                    End If


                    ' CRS flags for the individual, the second holder and the third holder each
                    ' check only on "Y".
                    loUsrFATCADet.chkCRSflag.Checked = IIf(lotab.Rows(0)("DCO_CRS_IND_STATUS").ToString = "Y", True, False)
                    loUsrFATCADet.chkshCRSflag.Checked = IIf(lotab.Rows(0)("DCO_SHAREHOLDER_CRS_STATUS").ToString = "Y", True, False)
                    loUsrFATCADet.chkthCRSflag.Checked = IIf(lotab.Rows(0)("DCO_CRS_TH_STATUS").ToString = "Y", True, False)

                    ' The citizenship text boxes take the DCO_FH_, DCO_SH_ and DCO_TH_ birth-city
                    ' columns. These are the same untrimmed values already shown in the birth-city
                    ' boxes.
                    loUsrFATCADet.ctxtfatcafhcitizenship.Text = lotab.Rows(0)("DCO_FH_BIRTHCITY").ToString
                    loUsrFATCADet.ctxtfatcashcitizenship.Text = lotab.Rows(0)("DCO_SH_BIRTHCITY").ToString
                    loUsrFATCADet.ctxtfatcathcitizenship.Text = lotab.Rows(0)("DCO_TH_BIRTHCITY").ToString


                    ' These flags read the same US resident columns as the US resident check boxes
                    ' above. So chkfhfatcaflag always ends up matching chkFatcaUSResident, and
                    ' likewise for the second and third holders.
                    loUsrFATCADet.chkfhfatcaflag.Checked = IIf(lotab.Rows(0)("DCO_US_RESIDENT").ToString = "Y", True, False)
                    loUsrFATCADet.chkshfatcaflag.Checked = IIf(lotab.Rows(0)("DCO_SH_US_RESIDENT").ToString = "Y", True, False)
                    loUsrFATCADet.chkthfatcaflag.Checked = IIf(lotab.Rows(0)("DCO_TH_US_RESIDENT").ToString = "Y", True, False)


                End If
            End If

        Catch ex As Exception
            ' Any failure in the Try lands here and is passed to logError with Nothing as the
            ' second argument. Examples are a missing column, an exception from Decrypt or
            ' getDataTable, or a value that cannot convert to Date. The method then returns
            ' normally, with editors filled before the failure keeping their values.
            logError(ex, Nothing)
        End Try

    End Sub
#End Region
End Class
