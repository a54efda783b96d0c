' Checks the values on the client-modification form against the client record already loaded into
' this form's data tables, one section at a time, and then writes the collected text to a
' per-client file. Each ticked section checkbox sends its fields through
' ValidateExistingData_Assign, as pairs of the control's current value and the stored column from
' row 0 of the matching table. Some of those calls can end the whole check with False; others are
' run only for their side effects. The tables, together with the shared fields chkVal,
' strSchemeCodeValue and ceSqlstmt, must be filled before this method runs, because Rows(0) is
' read with no guard except in the proxy section. Option Compare Text makes every string "=" in
' this file compare as text, ignoring letter case.
Option Compare Text
Imports System.Text
Imports System.Data.OleDb
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports System.Reflection.Assembly
Imports CCMService
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.JoiningService
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports CCMService.CRMService
Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only when three things hold: no checked comparison returned False, no exception
    ''' was raised, and both the file write and the directory step at the end succeeded. The
    ''' clientid argument is used only to build the output file name. Every compared value comes
    ''' from the form's user controls and from row 0 of the tables loaded earlier.
    ''' </summary>
    Private Function ValidateExistingData(ByVal clientid As String) As Boolean
        Try
            ' sb is a class field that is replaced with a new builder on each call, so text
            ' appended during an earlier validation is dropped before this one starts collecting.
            sb = New StringBuilder
            ' Each section runs only when its checkbox is ticked, so an unticked section reads
            ' neither its controls nor its table. Every call in this block passes 26 as the fifth
            ' argument and reads the old value from moaddressconDataTable. If that table has no
            ' rows, Rows(0) throws and control goes to the Catch block.
            If chkClientDetails.Checked Then
                ' This is the pattern used throughout: the trimmed control value, then the trimmed
                ' stored column, then a True/False sixth argument. When a call is wrapped in If
                ' Not, a False result ends validation at once with False. No file is written in
                ' that case, and the sections further down are never visited.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_FIRST_NAME, lousrClientDetails.ctxtFirstName.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("STR_FIRST_NAME").ToString().Trim, 26, True) Then
                    Return False
                End If
                ' The middle-name result is discarded, so whatever ValidateExistingData_Assign
                ' returns here cannot stop the save. The same holds for every bare, unwrapped call
                ' in this method.
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_MIDDLE_NAME, lousrClientDetails.ctxtMiddleName.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("STR_MIDDLE_NAME").ToString().Trim, 26, False)
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_LAST_NAME, lousrClientDetails.ctxtLastName.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("STR_LAST_NAME").ToString().Trim, 26, True) Then
                    Return False
                End If

                ' The prefix passes the lookup's EditValue rather than its Text, so the stored
                ' STR_CLT_PREFIX value sits beside the selected key rather than the caption.
                ' EditValue.ToString() throws when nothing is selected, and the Catch block turns
                ' that into False.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.INT_CLT_PREFIX_ID, lousrClientDetails.lePrefix.EditValue.ToString().Trim, moaddressconDataTable.Rows(0).Item("STR_CLT_PREFIX").ToString().Trim, 26, True) Then
                    Return False
                End If
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.CHR_SEX, lousrClientDetails.leGender.EditValue.ToString().Trim, moaddressconDataTable.Rows(0).Item("SEX").ToString().Trim, 26, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_MOTHERS_NAME, lousrClientDetails.ctxtMothersMaidenName.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("MOTHERS_MAIDEN_NAME").ToString().Trim, 26, False)
                ' PAN takes its new value from Properties.AccessibleDescription instead of Text,
                ' as do mobile, email and the ADHAR number further down. The value compared is
                ' therefore whatever was stored in that property, not the text shown in the box.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_PAN_NUMBER, lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription, moaddressconDataTable.Rows(0).Item("PAN_NO").ToString().Trim, 26, True) Then
                    Return False
                End If
                ' Both sides of the date-of-birth pair are strings: the date edit's display text
                ' and the ToString result of the CLIENTDOB column.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.DT_DOB, lousrClientDetails.ddateofbirth.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CLIENTDOB").ToString().Trim, 26, True) Then
                    Return False
                End If
                ' Marital status passes False as the sixth argument, yet its result is still
                ' checked. Whether a False return stops validation is decided by the If Not
                ' wrapper, not by that flag. The same mix recurs for the nationality-other,
                ' occupation-other, father, PAN-name and KRA fields below.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.INT_MARITAL_STATUS_ID, lousrClientDetails.leMaritalStatus.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("MARITAL_STATUS").ToString().Trim, 26, False) Then
                    Return False
                End If

                ' Nationality and occupation are compared through the lookups' display Text, each
                ' followed by its free-text "others" field.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.INT_NATIONALITY, lousrClientDetails.leNationality.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("NATIONALITY").ToString().Trim, 26, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_NATIONALITY_OTHERS, lousrClientDetails.ctxtNationalityOther.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("NATIONALITY_OTHERS").ToString().Trim, 26, False) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.INT_OCCUPATION, lousrClientDetails.leOccupation.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("OCCUPATION").ToString().Trim, 26, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_OCCUPATION_OTHERS, lousrClientDetails.ctxtOccupationOther.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("OCCUPATION_OTHERS").ToString().Trim, 26, False) Then
                    Return False
                End If
                ' The father prefix, father/spouse choice and both stock KRA lookups pass
                ' EditValue, like the client prefix, so an empty selection in any of them throws
                ' rather than comparing.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_PARENT_PREFIX_ID, lousrClientDetails.lefatherprefix.EditValue.ToString().Trim, moaddressconDataTable.Rows(0).Item("STR_FATHER_PREFIX").ToString().Trim, 26, False) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_FATHERS_SPOUSE, lousrClientDetails.lefatherspouse.EditValue.ToString().Trim, moaddressconDataTable.Rows(0).Item("STR_FATHER_SPOUSE_NAME").ToString().Trim, 26, False) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_FATHERS_NAME, lousrClientDetails.ctxtFatherHusbandname.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("FATHERS_NAME").ToString().Trim, 26, False) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.STR_NAME_AS_PER_PAN, lousrClientDetails.ctxtNameasperpan.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("NAME_AS_PER_PAN").ToString().Trim, 26, False) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.INT_STOCK_KRA_ID, lousrClientDetails.lestockkaf.EditValue.ToString().Trim, moaddressconDataTable.Rows(0).Item("STOCK_KRA_ID").ToString().Trim, 26, False) Then
                    Return False
                End If
                ' KYC status is the only KRA field passed True. The KYC date after it is passed
                ' False but still stops validation on a False return.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.INT_STOCK_KYC_ID, lousrClientDetails.lestockkrastatus.EditValue.ToString().Trim, moaddressconDataTable.Rows(0).Item("STOCK_KYC_ID").ToString().Trim, 26, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ET, FIELDNAME.DT_STOCK_KYC_DATE, lousrClientDetails.ddpstockkradate.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("STOCK_KYC_DATE").ToString().Trim, 26, False) Then
                    Return False
                End If
            End If

            If chkAddressDetails.Checked Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_CORR_ADDRESS_1, lousraddressDetails.ctxtCorrAddress1.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_ADDRESS_1").ToString().Trim, 3, True) Then
                    Return False
                End If
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_CORR_ADDRESS_2, lousraddressDetails.ctxtCorrAddress2.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_ADDRESS_2").ToString().Trim, 3, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_CORR_ADDRESS_3, lousraddressDetails.ctxtCorrAddress3.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_ADDRESS_3").ToString().Trim, 3, False)
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_CORR_COUNTRY, lousraddressDetails.ctxtCorrCountry.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_COUNTRY").ToString().Trim, 3, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_CORR_STATE, lousraddressDetails.lecorrstate.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_STATE").ToString().Trim, 3, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_CORR_CITY, lousraddressDetails.ctxtCorrCity.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_CITY").ToString().Trim, 3, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_CORR_PINCODE, lousraddressDetails.ctxtCorrPincode.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("CORS_PINCODE").ToString().Trim, 3, True) Then
                    Return False
                End If
                ' The permanent address repeats the correspondence rules one for one, reading the
                ' PERM_ columns instead of the CORS_ ones.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_PERM_ADDRESS_1, lousraddressDetails.ctxtPerAddress1.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_ADDRESS_1").ToString().Trim, 3, True) Then
                    Return False
                End If
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_PERM_ADDRESS_2, lousraddressDetails.ctxtPerAddress2.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_ADDRESS_2").ToString().Trim, 3, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_PERM_ADDRESS_3, lousraddressDetails.ctxtPerAddress3.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_ADDRESS_3").ToString().Trim, 3, False)
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_PERM_COUNTRY, lousraddressDetails.ctxtPerCountry.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_COUNTRY").ToString().Trim, 3, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_PERM_STATE, lousraddressDetails.lepermstate.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_STATE").ToString().Trim, 3, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_PERM_CITY, lousraddressDetails.ctxtPerCity.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_CITY").ToString().Trim, 3, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_PERM_PINCODE, lousraddressDetails.ctxtPerPincode.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("PERM_PINCODE").ToString().Trim, 3, True) Then
                    Return False
                End If
                ' GST number and service state close the address section as unchecked calls;
                ' service state is set beside the STE_CODE column.
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.STR_GST_NUMBER, lousraddressDetails.ctxtGstNumber.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("GST_NUM").ToString().Trim, 3, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_ADDRESS_ET, FIELDNAME.INT_SERVICE_STATE_ID, lousraddressDetails.leServiceState.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("STE_CODE").ToString().Trim, 3, False)
            End If
            ' Contact fields pass 4 and also read moaddressconDataTable. Fax, STD, office and
            ' residence numbers are unchecked.
            If chkContactDetails.Checked Then
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_FAX_NUMBER, loUsrcontactDetails.ctxtFaxNo.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("FAX_NO").ToString().Trim, 4, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_STD_CODE, loUsrcontactDetails.ctxtStdCode.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("STD_CODE").ToString().Trim, 4, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_OFFFICE_NUMBER, loUsrcontactDetails.ctxtOfficeNo.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("OFFICE_NO").ToString().Trim, 4, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_REGISTERED_NUMBER, loUsrcontactDetails.ctxtRegNo.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("RESI_NO").ToString().Trim, 4, False)
                ' Mobile and email are the only contact fields that can stop validation, and both
                ' take their value from AccessibleDescription.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STRMOBILE_NO, loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.ToString().Trim, moaddressconDataTable.Rows(0).Item("MOBILE_NO").ToString().Trim, 4, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_EMAIL_ID, loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.ToString().Trim, moaddressconDataTable.Rows(0).Item("EMAIL_ID").ToString().Trim, 4, True) Then
                    Return False
                End If
                ' The relation lookups pass their display Text. The IIf on the stored side yields
                ' the trimmed column value in both branches, because an empty string maps to an
                ' empty string.
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_MOBILE_RELATION, loUsrcontactDetails.leMobileRelation.Text.ToString().Trim, IIf(moaddressconDataTable.Rows(0).Item("ISD_PRIVATE").ToString().Trim = "", "", moaddressconDataTable.Rows(0).Item("ISD_PRIVATE").ToString().Trim), 4, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_EMAIL_RELATION, loUsrcontactDetails.leEmailRelation.Text.ToString().Trim, IIf(moaddressconDataTable.Rows(0).Item("RESI_ISD").ToString().Trim = "", "", moaddressconDataTable.Rows(0).Item("RESI_ISD").ToString().Trim), 4, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.INT_SERVICE_TYPE_ID, loUsrcontactDetails.leTypeOfServices.Text.ToString().Trim, moaddressconDataTable.Rows(0).Item("SERVICES").ToString().Trim, 4, False)
                ' The checkbox and the stored flag are both turned into the strings "True"/"False"
                ' before the call. A stored "1" becomes "True"; any other value, including "0" or
                ' an empty cell, becomes "False". For example, a ticked box against a stored "1"
                ' passes "True" and "True".
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_CONTACT_ET, FIELDNAME.STR_GENERATE_ECN, IIf(loUsrcontactDetails.chkEconfirmation.Checked = True, "True", "False"), IIf(moaddressconDataTable.Rows(0).Item("GENERATE_ECN").ToString().Trim = "1", "True", "False"), 4, False)

            End If


            ' Nominee fields pass 12 and read row 0 of moNomineeDataTable. Every call in this
            ' section is unchecked, so nominee and guardian data never end validation. The table
            ' still needs a row when the box is ticked; otherwise Rows(0) throws and the method
            ' returns False through the Catch block.
            If chkNomineeDetails.Checked Then
                ' The nominee relation, state and country are passed as shown text, while pin and
                ' phone numbers come from numeric text boxes read through Text.
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_NAME, lousrNomineeDetails.ctxtNomName.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_NAME").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.INT_NOMINEE_RELATION_ID, lousrNomineeDetails.ctxtNomRelation.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_RELATION").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_PANNO, lousrNomineeDetails.ctxtNomPan.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_PANNO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_ADD1, lousrNomineeDetails.ctxtNomAdd1.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_ADD1").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_ADD2, lousrNomineeDetails.ctxtNomAdd2.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_ADD2").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_ADD3, lousrNomineeDetails.ctxtNomAdd3.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_ADD3").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_CITY, lousrNomineeDetails.ctxtNomCity.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_CITY").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.INT_NOMINEE_STATE, lousrNomineeDetails.lenomstate.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_STATE").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.INT_NOMINEE_COUNTRY, lousrNomineeDetails.ctxtNomCountry.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_COUNTRY").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_PIN, lousrNomineeDetails.ntxtNomPinCode.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_PIN").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_FAXNO, lousrNomineeDetails.cTxtNomineeFax.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_FAXNO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_RESINO, lousrNomineeDetails.ntxtNomResNo.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_RESINO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_MOBILENO, lousrNomineeDetails.ntxtNomMobNo.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_MOBILENO").ToString().Trim, 12, False)
                ' The minor flag uses the same "True"/"False" conversion as the e-confirmation
                ' flag. For example, an unticked box against a stored "0" gives "False" and
                ' "False".
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_NOMINEE_IS_MINOR, IIf(lousrNomineeDetails.chkIsMinor.Checked = True, "True", "False"), IIf(moNomineeDataTable.Rows(0).Item("NOMINEE_IS_MINOR").ToString().Trim = "1", "True", "False"), 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.DT_NOMINEE_DOB, lousrNomineeDetails.ddpNomDOB.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("NOMINEE_DOB").ToString().Trim, 12, False)
                ' Guardian fields follow the nominee's in the same order: name, PAN, three address
                ' lines, city, state, country, pin, phone numbers and date of birth.
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_NAME, lousrNomineeDetails.ctxtGuarName.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_NAME").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_PANNO, lousrNomineeDetails.ctxtGuarPan.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_PANNO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_ADD1, lousrNomineeDetails.ctxtGuarAdd1.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_ADD1").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_ADD2, lousrNomineeDetails.ctxtGuarAdd2.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_ADD2").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_ADD3, lousrNomineeDetails.ctxtGuarAdd3.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_ADD3").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_CITY, lousrNomineeDetails.ctxtGuarCity.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_CITY").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.INT_GUARDIAN_STATE, lousrNomineeDetails.legurnomstate.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_STATE").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.INT_GUARDIAN_COUNTRY, lousrNomineeDetails.ctxtGuarCountry.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_COUNTRY").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_PIN, lousrNomineeDetails.ntxtGuarPinCode.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_PIN").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_RESINO, lousrNomineeDetails.ntxtGuarResNo.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_RESINO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_FAXNO, lousrNomineeDetails.ntxtGuarFaxNo.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_FAXNO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.STR_GUARDIAN_MOBILENO, lousrNomineeDetails.ntxtGuarMobNo.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_MOBILENO").ToString().Trim, 12, False)
                ValidateExistingData_Assign(TABLENAME.CLT_CLIENT_NOMINEE_ET, FIELDNAME.DT_GUARDIAN_DOB, lousrNomineeDetails.ddpGuarDOB.Text.ToString().Trim, moNomineeDataTable.Rows(0).Item("GUARDIAN_DOB").ToString().Trim, 12, False)
            End If

            ' Proxy is the only section that checks its table for rows before reading Rows(0).
            If chkProxyDetails.Checked Then
                ' When a stored proxy row exists, each field is compared with 25 as the fifth
                ' argument and every call unchecked. The reference number is set beside the
                ' CLT_CODE column and the state beside UTA_CODE.
                If moproxyDataTable.Rows.Count > 0 Then
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_REF_NO, lousrproxyDetails.ctxtproxyrefno.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("CLT_CODE").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_NAME, lousrproxyDetails.ctxtproxyname.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("PROXY_NAME").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_RELATIONSHIP, lousrproxyDetails.leProxyRelation.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("PROXY_RELATION").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_ADDRESS1, lousrproxyDetails.ctxtproxyaddress1.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("ADDRESS1").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_ADDRESS2, lousrproxyDetails.ctxtproxyaddress2.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("ADDRESS2").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_ADDRESS3, lousrproxyDetails.ctxtproxyaddress3.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("ADDRESS3").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_CITY, lousrproxyDetails.ctxtproxycity.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("CITY").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_STATE, lousrproxyDetails.leproxystate.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("UTA_CODE").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_COUNTRY, lousrproxyDetails.ctxtproxycountry.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("COUNTRY").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_PINCODE, lousrproxyDetails.ctxtproxypin.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("PINCODE").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PROXY_CONTACT, lousrproxyDetails.ctxtproxycontact.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("CONTACT_NO").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.STR_PAN_NUMBER, lousrproxyDetails.ctxtproxypan.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("PAN_CARD_NO").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.CHR_SEX, lousrproxyDetails.leproxygender.Text.ToString().Trim, moproxyDataTable.Rows(0).Item("SEX").ToString().Trim, 25, False)
                    ValidateExistingData_Assign(TABLENAME.CLT_PROXY_ET, FIELDNAME.DT_PROXY_DOB, lousrproxyDetails.ddpproxydob.Text, moproxyDataTable.Rows(0).Item("DOB").ToString().Trim, 25, False)
                Else
                    ' With no stored proxy row, nothing is compared and the shared field
                    ' blproxyinsert is set to True instead. This method never sets it back to
                    ' False.
                    blproxyinsert = True
                End If
            End If

            ' Authorisation fields pass 21 and read moOtherdetailsdatatable, as does every section
            ' from here to the location change except the user-defined one. All three calls here
            ' can stop validation.
            If chkauthorequest.Checked Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_AUTHORIZATION_TYPE_ID, lousrOtherDetails.leldauthotype.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("AUTHO_TYPE").ToString().Trim, 21, True) Then
                    Return False
                End If
                ' The authorisation date is taken from EditValue rather than Text, so an empty
                ' date edit throws and ends in the Catch block.
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.DT_AUTHORIZATION_DATE, lousrOtherDetails.ddpAuthoDate.EditValue.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("AUTHO_DATE").ToString().Trim, 21, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.DT_MAKER_DATE, lousrOtherDetails.leldclientpaycategory.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("MAKER_DATE").ToString().Trim, 21, True) Then
                    Return False
                End If
            End If

            ' Client status passes 7. The status itself is a checked call; the remark after it is
            ' not.
            If chkclstatus.Checked Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_CLIENT_STATUS_ID, lousrOtherDetails.leldclientstatus.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("CLT_STATUS").ToString().Trim, 7, True) Then
                    Return False
                End If
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_CLIENT_STATUS_REMARK, lousrOtherDetails.ctxtclientstatusremark.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("REMARK").ToString().Trim, 7, False)
            End If
            ' Online channel flags pass 16, and all four calls are unchecked.
            If chkOnlineDiet.Checked Then
                ' Each checkbox becomes ACTIVATEDSTATUS or DEACTIVATEDSTATUS, and the stored
                ' column is mapped the same way, with only "1" counting as active. Both sides
                ' therefore use the same two constants.
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_ONLINE_BROWSERBASED, IIf(lousrOtherDetails.chkBrowseBased.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_BROWSERBASED").ToString().Trim = "1", Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 16, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_ONLINE_EXECUTABLEBASED, IIf(lousrOtherDetails.chkExeBased.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_EXEBASED").ToString().Trim = "1", Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 16, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_ONLINE_MOBILE, IIf(lousrOtherDetails.chkMobile.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_MOBILE").ToString().Trim = "1", Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 16, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_ONLINE_TABLET, IIf(lousrOtherDetails.chkTablet.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_TABLET").ToString().Trim = "1", Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 16, False)


            End If

            ' From here through the SEBI retain section, the first argument repeats a FIELDNAME
            ' value instead of a TABLENAME. The stored side is compared with
            ' Common.ConstantValues.TRUESTATUS rather than "1"; under Option Compare Text that
            ' comparison ignores letter case.
            If chkMobileTrading.Checked Then
                ' Mobile trading uses the same field name as the online-mobile flag above, but it
                ' reads the CMO_IS_ONLINE_MTS column and passes 30 instead of 16.
                ValidateExistingData_Assign(FIELDNAME.STR_ONLINE_MOBILE, FIELDNAME.STR_ONLINE_MOBILE, IIf(lousrOtherDetails.chkMobiletrading.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_MTS").ToString().Trim = Common.ConstantValues.TRUESTATUS, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 30, False)
            End If

            ' Margin trading passes 27, promotional SMS 29 and SEBI retain 28, each with its own
            ' column and each unchecked.
            If chkMarginTrading.Checked Then
                ValidateExistingData_Assign(FIELDNAME.STR_ONLINE_MARGIN_TRADING, FIELDNAME.STR_ONLINE_MARGIN_TRADING, IIf(lousrOtherDetails.chkMargintrading.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_MARGIN_TRADING").ToString().Trim = Common.ConstantValues.TRUESTATUS, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 27, False)
            End If
            If chkpromotional.Checked Then
                ValidateExistingData_Assign(FIELDNAME.STR_ONLINE_PROMOTIONAL_SMS, FIELDNAME.STR_ONLINE_PROMOTIONAL_SMS, IIf(lousrOtherDetails.chkPromotionalsms.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("CMO_IS_ONLINE_PROMOTIONAL_SMS").ToString().Trim = Common.ConstantValues.TRUESTATUS, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 29, False)
            End If

            If chkSebiretain.Checked Then
                ValidateExistingData_Assign(FIELDNAME.STR_IS_SEBI10000_RETAIN, FIELDNAME.STR_IS_SEBI10000_RETAIN, IIf(lousrOtherDetails.chkSEBI10000retain.Checked = True, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), IIf(moOtherdetailsdatatable.Rows(0).Item("IS_SEBI10000_RETAIN").ToString().Trim = Common.ConstantValues.TRUESTATUS, Common.ConstantValues.ACTIVATEDSTATUS, Common.ConstantValues.DEACTIVATEDSTATUS), 28, False)
            End If
            ' MFSchemecode runs first, and the three flags and strmfcode are read immediately
            ' after it. The branches are tried in order, so when several flags are set, only the
            ' first matching message appears.
            If chkSchemecode.Checked Then
                MFSchemecode()
                ' Each blocking branch needs strmfcode to equal SAVED as well as its own flag.
                ' Each shows its message and returns False before anything is written.
                If mfschemecodeflag And strmfcode = Common.ConstantValues.SAVED Then
                    Dim saveconfirm1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show(My.Resources.alreadysaved, Common.ConstantValues.strmessgeboxcaption)
                    Return False
                ElseIf mfschemecodeflg And strmfcode = Common.ConstantValues.SAVED Then
                    Dim saveconfirm1 As System.Windows.Forms.DialogResult = XtraMessageBox.Show(My.Resources.PendingSchemeCode, Common.ConstantValues.strmessgeboxcaption)
                    Return False
                ElseIf mfschemecodeauthflg And strmfcode = Common.ConstantValues.SAVED Then
                    ' The third blocking case uses the authorisation flag. When strmfcode is not
                    ' SAVED, none of the three branches fires, whatever the flags hold.
                    XtraMessageBox.Show(My.Resources.AlreadyentryAvailablerequestwillnotsavedpleasetry, Common.ConstantValues.strmessgeboxcaption)
                    Return False
                Else
                    ' If no branch blocks, the scheme code is compared with 32 as the fifth
                    ' argument. The stored side is strSchemeCodeValue when it holds text after
                    ' trimming, otherwise the SCHEME_CODE column. Example: if strSchemeCodeValue
                    ' is "   ", it trims to "", so the column value is used.
                    If strSchemeCodeValue.Trim = "" Then
                        ValidateExistingData_Assign(FIELDNAME.STR_SCHEME_CODE, FIELDNAME.STR_SCHEME_CODE, lousrOtherDetails.ctxtSchemeCode.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("SCHEME_CODE").ToString().Trim, 32, False)
                    Else
                        ValidateExistingData_Assign(FIELDNAME.STR_SCHEME_CODE, FIELDNAME.STR_SCHEME_CODE, lousrOtherDetails.ctxtSchemeCode.Text.ToString().Trim, strSchemeCodeValue, 32, False)
                    End If
                End If

            End If
            ' Annual income passes 22. The income lookup and the networth date are always checked
            ' calls.
            If chkAnnualIncome.Checked = True Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_ANNUAL_INCOME_ID, lousrOtherDetails.leAnnuaIncome.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("A_INCOME_ID").ToString().Trim, 22, True) Then
                    Return False
                End If
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.DT_NETWORTH_DATE, lousrOtherDetails.ddpNetworthDate.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("NETWORTH_DATE").ToString().Trim, 22, True) Then
                    Return False
                End If
                ' chkVal decides the sixth argument for the networth amount: "1" passes False and
                ' any other value passes True. Both forms are wrapped in If Not, so a False return
                ' stops validation either way.
                If chkVal = "1" Then
                    If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.DBL_NETWORTH_AMOUNT, lousrOtherDetails.ctxtNetworthAmount.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("NETWORTH_AMOUNT").ToString().Trim, 22, False) Then
                        Return False
                    End If
                Else
                    If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.DBL_NETWORTH_AMOUNT, lousrOtherDetails.ctxtNetworthAmount.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("NETWORTH_AMOUNT").ToString().Trim, 22, True) Then
                        Return False
                    End If
                End If

            End If

            ' User-defined fields pass 36 and read USERDEF1 to USERDEF30 from row 0 of
            ' userdefinedflddatatable. The second argument is a label's current caption, not a
            ' FIELDNAME constant, so changing a label's text changes the value passed.
            If chkUserDefined.Checked Then
                ' The label controls are not numbered in step with the text boxes (LabelControl89
                ' goes with identifier 1, LabelControl168 with identifier 2), so each pairing must
                ' be kept exactly as written.
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl89.Text, lousruserdefined.ctxtldlabelidentifier1.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF1").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl168.Text, lousruserdefined.ctxtldlabelidentifier2.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF2").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl163.Text, lousruserdefined.ctxtldlabelidentifier3.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF3").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl91.Text, lousruserdefined.ctxtldlabelidentifier4.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF4").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl164.Text, lousruserdefined.ctxtldlabelidentifier5.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF5").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl92.Text, lousruserdefined.ctxtldlabelidentifier6.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF6").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl165.Text, lousruserdefined.ctxtldlabelidentifier7.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF7").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl144.Text, lousruserdefined.ctxtldlabelidentifier8.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF8").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl90.Text, lousruserdefined.ctxtldlabelidentifier9.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF9").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl145.Text, lousruserdefined.ctxtldlabelidentifier10.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF10").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl166.Text, lousruserdefined.ctxtldlabelidentifier11.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF11").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl146.Text, lousruserdefined.ctxtldlabelidentifier12.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF12").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl167.Text, lousruserdefined.ctxtldlabelidentifier13.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF13").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl147.Text, lousruserdefined.ctxtldlabelidentifier14.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF14").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl93.Text, lousruserdefined.ctxtldlabelidentifier15.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF15").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl148.Text, lousruserdefined.ctxtldlabelidentifier16.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF16").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl94.Text, lousruserdefined.ctxtldlabelidentifier17.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF17").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl149.Text, lousruserdefined.ctxtldlabelidentifier18.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF18").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl95.Text, lousruserdefined.ctxtldlabelidentifier19.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF19").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl150.Text, lousruserdefined.ctxtldlabelidentifier20.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF20").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl96.Text, lousruserdefined.ctxtldlabelidentifier21.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF21").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl151.Text, lousruserdefined.ctxtldlabelidentifier22.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF22").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl97.Text, lousruserdefined.ctxtldlabelidentifier23.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF23").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl152.Text, lousruserdefined.ctxtldlabelidentifier24.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF24").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl143.Text, lousruserdefined.ctxtldlabelidentifier25.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF25").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl153.Text, lousruserdefined.ctxtldlabelidentifier26.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF26").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl142.Text, lousruserdefined.ctxtldlabelidentifier27.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF27").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl154.Text, lousruserdefined.ctxtldlabelidentifier28.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF28").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl155.Text, lousruserdefined.ctxtldlabelidentifier29.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF29").ToString().Trim, 36, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, lousruserdefined.LabelControl156.Text, lousruserdefined.ctxtldlabelidentifier30.Text.ToString().Trim, userdefinedflddatatable.Rows(0).Item("USERDEF30").ToString().Trim, 36, False)
            End If

            ' The ADHAR number passes 35 and is a checked call. Its value again comes from
            ' AccessibleDescription.
            If chkAdharUpdate.Checked Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_LD_ADHAR_NUMBER, lousrOtherDetails2.ctxtldadarnumber.Properties.AccessibleDescription.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("ADHAR_NUMBER").ToString().Trim, 35, True) Then
                    Return False
                End If
            End If
            ' Category change passes 36, the same number as the user-defined section. Only the DUC
            ' client category can stop validation; the stock NRI category after it cannot.
            If chkCategoryChange.Checked Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_DUC_CLIENT_CATEGORY_ID, lousrOtherDetails2.lelduccclientcategory.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("DUC_CLT_CAT_ID").ToString().Trim, 36, True) Then
                    Return False
                End If
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_STOCK_NRI_CATEGORY_ID, lousrOtherDetails2.leStockNriCategory.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("STOCK_NRI_CAT_ID").ToString().Trim, 36, False)
            End If
            ' Internet trading passes 38; the client and software-provider calls are both
            ' unchecked.
            If chkInternetTrading.Checked Then
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_LD_INTERNETTRADINGCLIENT_ID, lousrOtherDetails2.ctxtldinternettradingclient.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("IT_CLIENT_ID").ToString().Trim, 38, False)
                ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.INT_LD_INTERNETSOFTWAREPROVIDER_ID, lousrOtherDetails2.leldinternetsoftwareprovider.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("IT_SOFWARE_PROVIDER_ID").ToString().Trim, 38, False)
            End If
            ' Location change passes 39, and its branch code is a checked call read from a plain
            ' text box.
            If chkLocationChange.Checked Then
                If Not ValidateExistingData_Assign(TABLENAME.CLT_OTHER_INFO_ET, FIELDNAME.STR_BRANCH_CODE, lousrOtherDetails2.txtBranchcode.Text.ToString().Trim, moOtherdetailsdatatable.Rows(0).Item("BRANCH_CODE").ToString().Trim, 39, True) Then
                    Return False
                End If
            End If
            If chkkraCoparcener.Checked Then
            End If
            If chkSegmentdetails.Checked Then
            End If
            If chkbankdetails.Checked Then
            End If
            If chkDpDetails.Checked Then
            End If


            ' ceSqlstmt is appended last, after whatever was added to sb during this call. The
            ' whole of sb then becomes the file content.
            sb.AppendLine(ceSqlstmt)
            ' The file name joins the CEClientCode resource formatted with clientid and the
            ' StrDateAppend resource. cdmoClientId is a shared field, not a local, so the name
            ' stays set after this method returns.
            cdmoClientId = String.Format(My.Resources.WebResource.CEClientCode, clientid) & My.Resources.WebResource.StrDateAppend
            ' The full path is strRootLocation1, then CEPath, then cdmoClientId. If
            ' GetFoldertoDiskModify reports failure, the method returns False at once; this branch
            ' shows no message and does not touch the wait form.
            If Not (GetFoldertoDiskModify(PublicClass.strRootLocation1 & My.Resources.WebResource.CEPath & cdmoClientId, sb.ToString)) Then
                Return False
            Else
                ' DeleteInsertFlexDiretoryFiles runs only after the write succeeds, with the same
                ' root and file name. On failure, the wait form is closed first, the Uploadfail
                ' message is shown, and then False is returned.
                If Not PublicClass.DeleteInsertFlexDiretoryFiles(PublicClass.strRootLocation1, cdmoClientId) Then
                    WaitForm.Instance(WaitForm.Closed, Nothing) = False
                    PublicClass.ShowMessage(My.Resources.Uploadfail, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            ' Any exception, such as Rows(0) on an empty table or ToString on a missing EditValue,
            ' goes to PublicClass.HandleExcetion and becomes False. When it is thrown before the
            ' write, no file is produced.
            PublicClass.HandleExcetion(ex, Me)
            Return False
        End Try
        ' This is reached only after every ticked section has passed its checked calls and both
        ' file steps have succeeded.
        Return True
    End Function

End Class
