' Builds one client-modification record from the current values of the form's detail sub-controls,
' writes it as a text file in the local work folder, uploads that file and returns success as a
' Boolean. The record is assembled field by field in a StringBuilder, mixing form input, empty
' placeholders and lookup strings from A in a fixed order, so each field's meaning is its
' position. Checkboxes on the main form decide whether some values come from an editor's displayed
' text or from its Properties.AccessibleDescription. Option Compare Text makes the string
' comparisons below case-insensitive, including the gender Select Case matches.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Math
Imports DevExpress.XtraReports.UI
Imports System.Text
Imports DevExpress.XtraReports.Design
Imports LdSchil.LdSchil
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraRichEdit.Fields

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns True only after the record file is written and then uploaded. It returns False if
    ''' the write fails, if the upload fails, or if any exception is raised while the record is
    ''' built. Every value is read from the live controls when the method is called, so it reflects
    ''' whatever the user has entered at that moment. The clientCode argument is used only to name
    ''' the file; field 2 is taken from CurrentClientCode instead.
    ''' </summary>
    Private Function BuildClientModificationFile(ByVal clientCode As String) As Boolean

        ' Any exception raised inside, such as one from a control property or from the late-bound
        ' CallByName read further down, goes to the Catch block. That block reports it and returns
        ' False, so the upload is skipped.
        Try

            ' Both gender Select Case blocks reuse this variable. Every branch, including Case
            ' Else, assigns it, so a value left by the client gender cannot carry over into the
            ' proxy gender field.
            Dim ldValueString As String = ""
            ' The record is positional. Each field ends with the separator
            ' mcFieldSeparator, so inserting, removing or reordering any append
            ' shifts every later field. Positions come from counting appends, not from the numbers
            ' in the trailing comments.
            Dim messageStr As StringBuilder = New StringBuilder()


            ' Field 1 is a fixed lookup value and does not depend on form input.
            messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(135876) & mcFieldSeparator)

            ' client code : 2
            messageStr.Append(CurrentClientCode & mcFieldSeparator)

            'client name 3
            messageStr.Append(If(mcFieldSeparator, ""))

            ' communication address
            messageStr.Append(lousraddressDetails.ctxtCorrAddress1.Text.Trim() & mcFieldSeparator)
            messageStr.Append(lousraddressDetails.ctxtCorrAddress2.Text.Trim() & mcFieldSeparator) ' address 2
            messageStr.Append(lousraddressDetails.ctxtCorrAddress3.Text.Trim() & mcFieldSeparator) ' address 3
            messageStr.Append(lousraddressDetails.ctxtCorrCountry.Text.Trim() & mcFieldSeparator) ' country 
            messageStr.Append(lousraddressDetails.lecorrstate.Text.Trim() & mcFieldSeparator) ' state
            messageStr.Append(lousraddressDetails.ctxtCorrCity.Text.Trim() & mcFieldSeparator) 'city
            messageStr.Append(lousraddressDetails.ctxtCorrPincode.Text.Trim() & mcFieldSeparator) 'pincode


            ' Appending the separator followed by "" gives the same result as an empty field.
            ' Counted in order, these five placeholders are fields 11 to 15.
            messageStr.Append(mcFieldSeparator & "") 'comm address fax -- 12
            messageStr.Append(mcFieldSeparator & "") 'address other reans -- 13
            messageStr.Append(mcFieldSeparator & "") 'resi no -- 14
            messageStr.Append(mcFieldSeparator & "") 'off no -- 15
            messageStr.Append(mcFieldSeparator & "") 'mobile no -- 16

            'permanent address
            messageStr.Append(lousraddressDetails.ctxtPerAddress1.Text.Trim() & mcFieldSeparator)
            messageStr.Append(lousraddressDetails.ctxtPerAddress2.Text.Trim() & mcFieldSeparator) ' address 2
            messageStr.Append(lousraddressDetails.ctxtPerAddress3.Text.Trim() & mcFieldSeparator) ' address 3
            messageStr.Append(lousraddressDetails.ctxtPerCountry.Text.Trim() & mcFieldSeparator) ' country 
            messageStr.Append(lousraddressDetails.lepermstate.Text.Trim() & mcFieldSeparator) ' state
            messageStr.Append(lousraddressDetails.ctxtPerCity.Text.Trim() & mcFieldSeparator) 'city
            messageStr.Append(lousraddressDetails.ctxtPerPincode.Text.Trim() & mcFieldSeparator) 'pincode


            messageStr.Append(mcFieldSeparator & "") 'perm address fax -- 24
            messageStr.Append(mcFieldSeparator & "") ' permanent address -- 25 
            messageStr.Append(mcFieldSeparator & "") '  perm resi no -- 26
            messageStr.Append(mcFieldSeparator & "") '  perm residence fax no -- 27
            messageStr.Append(mcFieldSeparator & "") '  perm office no-- 28


            ' Field 28. When chkContactDetails is checked, the value is read from the editor's
            ' Properties.AccessibleDescription rather than from its Text. The same checkbox
            ' controls the email field 32 in the same way.
            If chkContactDetails.Checked = True Then
                messageStr.Append(CType(loUsrcontactDetails.ctxtMobile.Properties, RepositoryItem).AccessibleDescription.Trim() & mcFieldSeparator)
            Else
                messageStr.Append(loUsrcontactDetails.ctxtMobile.Text.Trim() & mcFieldSeparator)
            End If

            ' 29
            messageStr.Append(loUsrcontactDetails.ctxtOfficeNo.Text.Trim() & mcFieldSeparator) ' Tel Office 
            messageStr.Append(loUsrcontactDetails.ctxtRegNo.Text.Trim() & mcFieldSeparator) ' Tel Reg


            messageStr.Append(loUsrcontactDetails.ctxtFaxNo.Text.Trim() & mcFieldSeparator) ' Fax Other No

            If chkContactDetails.Checked = True Then
                messageStr.Append(CType(loUsrcontactDetails.ctxtEmailId.Properties, RepositoryItem).AccessibleDescription.Trim() & mcFieldSeparator)
            Else
                messageStr.Append(loUsrcontactDetails.ctxtEmailId.Text.Trim() & mcFieldSeparator)
            End If

            ' 33
            messageStr.Append(mcFieldSeparator & "") 'occupationcode 
            messageStr.Append(mcFieldSeparator & "") 'occupationname
            messageStr.Append(mcFieldSeparator & "") 'annual income
            messageStr.Append(mcFieldSeparator & "") ' networth 
            messageStr.Append(mcFieldSeparator & "") 'networth as on

            '36   
            messageStr.Append(mcFieldSeparator & "") '  industry code 
            messageStr.Append(mcFieldSeparator & "") ' industryname
            messageStr.Append(mcFieldSeparator & "") 'birthincorporationdate
            messageStr.Append(mcFieldSeparator & "") 'Place of birthincorporation'19'
            messageStr.Append(mcFieldSeparator & "") ' countrycode'20'
            messageStr.Append(mcFieldSeparator & "") '21 countryname'

            ' 40
            messageStr.Append(lousrOtherDetails.leldclientstatus.Text.Trim & mcFieldSeparator) ' client status
            messageStr.Append(mcFieldSeparator & "") 'category code'23'

            messageStr.Append(mcFieldSeparator & "") 'category name'24'
            messageStr.Append(mcFieldSeparator & "") 'status code'25'
            messageStr.Append(mcFieldSeparator & "") 'statusname'26'
            messageStr.Append(mcFieldSeparator & "") 'purposecode'27'

            ' 45  
            If chkClientDetails.Checked = True Then
                messageStr.Append(CType(lousrClientDetails.ctxtPanNumber.Properties, RepositoryItem).AccessibleDescription & mcFieldSeparator)
            Else
                messageStr.Append(lousrClientDetails.ctxtPanNumber.Text & mcFieldSeparator)
            End If

            messageStr.Append(mcFieldSeparator & "") ' '30'

            messageStr.Append(IIf(loUsrcontactDetails.chkEconfirmation.Checked = True, 1, 0) & mcFieldSeparator) ' '31' Econfirmation
            messageStr.Append(mcFieldSeparator & "") ' '32'


            ' 49  
            messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403) & mcFieldSeparator) ' '33'
            messageStr.Append(mcFieldSeparator & "") ' '34'
            messageStr.Append(IIf(lousrOtherDetails.chkExeBased.Checked = True, 1, 0) & mcFieldSeparator) ' '35'
            messageStr.Append(IIf(lousrOtherDetails.chkBrowseBased.Checked = True, 1, 0) & mcFieldSeparator) ' '36' Brow Based
            messageStr.Append(IIf(lousrOtherDetails.chkMobile.Checked = True, 1, 0) & mcFieldSeparator) ' '37' Mobile Based
            messageStr.Append(IIf(lousrOtherDetails.chkTablet.Checked = True, 1, 0) & mcFieldSeparator) ' '38' Tablet Based
            messageStr.Append(mcFieldSeparator & "") ' '39' ARD 
            ' Field 61 is the editor's EditValue, not its display text. If EditValue is Nothing,
            ' the & operator treats it as "" and the field is left empty.
            messageStr.Append(loUsrcontactDetails.leTypeOfServices.EditValue & mcFieldSeparator) ' '40' Type Of Services
            ' Nominee data fills fields 62 to 75, with the is-minor flag ("1" or "0") at field 76.
            ' Placeholders 77 and 78 follow, and the guardian name, relation and PAN are fields 79
            ' to 81.
            messageStr.Append(lousrNomineeDetails.ctxtNomName.Text.Trim() & mcFieldSeparator) ' '41' Nom Name
            messageStr.Append(lousrNomineeDetails.ctxtNomRelation.Text.Trim() & mcFieldSeparator) ' '42' Nom Relation
            messageStr.Append(lousrNomineeDetails.ctxtNomPan.Text.Trim() & mcFieldSeparator) ' '43' Nom Pan
            messageStr.Append(lousrNomineeDetails.ddpNomDOB.Text & mcFieldSeparator) ' '44' Nom DOB
            messageStr.Append(lousrNomineeDetails.ctxtNomAdd1.Text.Trim & mcFieldSeparator) ' '45' Nom Add1
            messageStr.Append(lousrNomineeDetails.ctxtNomAdd2.Text.Trim & mcFieldSeparator) ' '46' Nom Add2
            messageStr.Append(lousrNomineeDetails.ctxtNomAdd3.Text.Trim & mcFieldSeparator) ' '47' Nom Add3
            messageStr.Append(lousrNomineeDetails.ctxtNomCity.Text.Trim & mcFieldSeparator) ' '48' Nom Add4 for City
            messageStr.Append(lousrNomineeDetails.lenomstate.Text.Trim & mcFieldSeparator) ' '49' Nom State
            messageStr.Append(lousrNomineeDetails.ntxtNomPinCode.Text.Trim & mcFieldSeparator) ' '50' Nom OtherPinCode
            messageStr.Append(lousrNomineeDetails.ctxtNomCountry.Text.Trim & mcFieldSeparator) ' '51' Nom Country
            messageStr.Append(lousrNomineeDetails.ntxtNomResNo.Text.Trim & mcFieldSeparator) ' '52' Nom Resi NO
            messageStr.Append(lousrNomineeDetails.cTxtNomineeFax.Text.Trim & mcFieldSeparator) ' '53' Nom Fax no
            messageStr.Append(lousrNomineeDetails.ntxtNomMobNo.Text.Trim & mcFieldSeparator) ' '54' Nom Mobile No
            messageStr.Append(IIf(lousrNomineeDetails.chkIsMinor.Checked = True, 1, 0) & mcFieldSeparator) ' '55' Is Minor no
            messageStr.Append(mcFieldSeparator & "") ' '56' is intermodiary
            messageStr.Append(mcFieldSeparator & "") ' '57' intermediary type
            messageStr.Append(lousrNomineeDetails.ctxtGuarName.Text & mcFieldSeparator) ' '58' Guar Name
            messageStr.Append(lousrNomineeDetails.ctxtGuarRelation.Text & mcFieldSeparator) ' '59' Guar Relation
            messageStr.Append(lousrNomineeDetails.ctxtGuarPan.Text & mcFieldSeparator) ' '60' Guar Pan

            ' 65
            If lousrNomineeDetails.ddpGuarDOB.Text.ToString.Trim = "" Then
                messageStr.Append(mcFieldSeparator & "")  ' '61' Guar DOB
            Else
                messageStr.Append(lousrNomineeDetails.ddpGuarDOB.Text & mcFieldSeparator)  ' '61' Guar DOB
            End If
            ' The guardian address, state, PIN and phone values are fields 83 to 92. Field 93 is a
            ' placeholder, and the client first, middle and last names are fields 94 to 96.
            messageStr.Append(lousrNomineeDetails.ctxtGuarAdd1.Text & mcFieldSeparator) ' '62' Guar Add1
            messageStr.Append(lousrNomineeDetails.ctxtGuarAdd2.Text & mcFieldSeparator) ' '63' Guar Add2
            messageStr.Append(lousrNomineeDetails.ctxtGuarAdd3.Text & mcFieldSeparator) ' '64' Guar Add3
            messageStr.Append(lousrNomineeDetails.ctxtGuarCity.Text & mcFieldSeparator) ' '65' Guar Add4 for City
            messageStr.Append(lousrNomineeDetails.legurnomstate.Text & mcFieldSeparator) ' '66' Guar State
            messageStr.Append(lousrNomineeDetails.ntxtGuarPinCode.Text & mcFieldSeparator) ' '67' Guar Other PinCode
            messageStr.Append(lousrNomineeDetails.ctxtGuarCountry.Text & mcFieldSeparator) ' '68' Guar Country
            messageStr.Append(lousrNomineeDetails.ntxtGuarResNo.Text & mcFieldSeparator) ' '69' Guar Resi No
            messageStr.Append(lousrNomineeDetails.ntxtGuarFaxNo.Text & mcFieldSeparator) ' '70' Guar Fax No
            messageStr.Append(lousrNomineeDetails.ntxtGuarMobNo.Text & mcFieldSeparator) ' '71 Guar MobileNO
            messageStr.Append(mcFieldSeparator & "") ' '72 GuarOfficeNO
            messageStr.Append(lousrClientDetails.ctxtFirstName.Text & mcFieldSeparator) ' Client FirstName
            messageStr.Append(lousrClientDetails.ctxtMiddleName.Text & mcFieldSeparator) ' Client MiddleName
            messageStr.Append(lousrClientDetails.ctxtLastName.Text & mcFieldSeparator) ' Client LastName
            messageStr.Append(mcFieldSeparator & "") 'ConfirmationName'76'
            messageStr.Append(mcFieldSeparator & "") 'AccountslipName'77'
            messageStr.Append(mcFieldSeparator & "")    'Accountslip'78'
            messageStr.Append(mcFieldSeparator & "")  'ConfirmationName'79'
            messageStr.Append(mcFieldSeparator & "") 'AccountslipName'80'
            messageStr.Append(mcFieldSeparator & "") 'eContractNote'81'
            messageStr.Append(mcFieldSeparator & "")  'HoldHtml'82'


            messageStr.Append(mcFieldSeparator & "")  'BankCredit'83'
            messageStr.Append(mcFieldSeparator & "")  'Branch'84'
            messageStr.Append(mcFieldSeparator & "")  'AccountType'85'
            messageStr.Append(mcFieldSeparator & "")  'AccountNumber'86'
            messageStr.Append(mcFieldSeparator & "")  'micr'87'
            messageStr.Append(mcFieldSeparator & "")  'flagactivestatus'88'


            messageStr.Append(mcFieldSeparator & "") 'DPType'89'
            messageStr.Append(mcFieldSeparator & "")  'DPCode'90'
            messageStr.Append(mcFieldSeparator & "") 'dpname'90'
            messageStr.Append(mcFieldSeparator & "")  'ClientCode'91'
            ' These 22 unlabeled placeholders occupy fields 114 to 135. Removing or adding one
            ' shifts every field that follows, starting with the nominee flag.
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")

            ' Field 136. It is empty when the nominee name is blank after trimming; otherwise it
            ' holds the same lookup entry that checked flags use at fields 199 onward.
            If lousrNomineeDetails.ctxtNomName.Text.Trim() = "" Then
                messageStr.Append(mcFieldSeparator & "")
            Else
                messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) & mcFieldSeparator)
            End If

            ' These eight placeholders are fields 137 to 144. The STD code after them is field
            ' 145, and the authorisation type is field 147.
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(mcFieldSeparator & "")
            messageStr.Append(loUsrcontactDetails.ctxtStdCode.Text & mcFieldSeparator)  ' '92'  std code
            messageStr.Append(mcFieldSeparator & "")  '93'tel res no
            messageStr.Append(lousrOtherDetails.leldauthotype.Text & mcFieldSeparator) ' '94' Authorisation type
            ' Field 148 follows the same rule as the guardian date: blank or whitespace-only text
            ' gives an empty field, and otherwise the untrimmed text is written.
            If lousrOtherDetails.ddpAuthoDate.Text.ToString.Trim = "" Then
                messageStr.Append(mcFieldSeparator & "")  '95' authorisation date
            Else
                messageStr.Append(lousrOtherDetails.ddpAuthoDate.Text & mcFieldSeparator)  '95' authorisation date
            End If

            ' Fields 149 to 154. Text editors are trimmed, while the nationality and occupation
            ' editors contribute their EditValue. The four placeholders after them are fields 155
            ' to 158.
            messageStr.Append(lousrClientDetails.ctxtFatherHusbandname.Text.Trim & mcFieldSeparator) ' '96' father husbandname
            messageStr.Append(lousrClientDetails.leNationality.EditValue & mcFieldSeparator) ' '97' nationality
            messageStr.Append(lousrClientDetails.ctxtNationalityOther.Text.Trim & mcFieldSeparator) ' '98' nationalityOther
            messageStr.Append(lousrClientDetails.ddateofbirth.Text & mcFieldSeparator) ' '99' DOB
            messageStr.Append(lousrClientDetails.leOccupation.EditValue & mcFieldSeparator) ' '100' Occupation
            messageStr.Append(lousrClientDetails.ctxtOccupationOther.Text.Trim & mcFieldSeparator) ' '101' occupation Other
            messageStr.Append(mcFieldSeparator & "") ' '102' Father Husband Combo
            messageStr.Append(mcFieldSeparator & "") ' '103' Marital
            messageStr.Append(mcFieldSeparator & "") ' '104' Spouse
            messageStr.Append(mcFieldSeparator & "")

            ' Because of Option Compare Text, the display text matches each lookup case without
            ' regard to letter case. For example, if the text matches the first case in any
            ' casing, field 159 gets the first mapped lookup value. Empty text or any text that
            ' matches no case falls to Case Else.
            Select Case lousrClientDetails.leGender.Text
                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1387612)
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1142905)

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1387594)
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1142965)

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248416)
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68890)

                Case Else
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)
            End Select

            messageStr.Append(ldValueString & mcFieldSeparator) ' '105' gender
            ' Field 160 is the marital-status EditValue. Fields 161 to 163 are placeholders, and
            ' the mobile and email relation EditValues are fields 164 and 165.
            messageStr.Append(lousrClientDetails.leMaritalStatus.EditValue & mcFieldSeparator) ' '106' marital Status
            messageStr.Append(mcFieldSeparator & "") ' '107' PassportNo
            messageStr.Append(mcFieldSeparator & "") ' '108' PassportNo validity
            messageStr.Append(mcFieldSeparator & "") ' '109' Drivinglicenceno
            messageStr.Append(loUsrcontactDetails.leMobileRelation.EditValue & mcFieldSeparator) ' '110' Email mobilrelation
            messageStr.Append(loUsrcontactDetails.leEmailRelation.EditValue & mcFieldSeparator) ' '111' emailrelation

            ' Fields 166 and 167 are placeholders. The annual income EditValue and the untrimmed
            ' networth text follow as fields 168 and 169.
            messageStr.Append(mcFieldSeparator & "") ' '112' Other officer Dealt

            messageStr.Append(mcFieldSeparator & "") ' '113'
            messageStr.Append(lousrOtherDetails.leAnnuaIncome.EditValue & mcFieldSeparator) ' '114' Annual Income
            messageStr.Append(lousrOtherDetails.ctxtNetworthAmount.Text & mcFieldSeparator) ' '115' Networth

            ' Field 170. Only exactly empty text produces the empty field here; text made of
            ' spaces is written as it stands, because this check does not trim.
            If lousrOtherDetails.ddpNetworthDate.Text = "" Then
                messageStr.Append(mcFieldSeparator & "") ' '116' Networth As On
            Else
                messageStr.Append(lousrOtherDetails.ddpNetworthDate.Text & mcFieldSeparator) ' '116' Networth As On
            End If

            ' Fields 171 to 176 are placeholders. The GST number and service state follow as
            ' fields 177 and 178.
            messageStr.Append(mcFieldSeparator & "") ' '117' Occupation Code
            messageStr.Append(mcFieldSeparator & "") ' '118' Sub Occupation Code
            messageStr.Append(mcFieldSeparator & "") ' '119' Occupation Others
            messageStr.Append(mcFieldSeparator & "") ' '120' Business Name Speculative acntname

            messageStr.Append(mcFieldSeparator & "") ' '121' Place of Birth
            messageStr.Append(mcFieldSeparator & "") ' '122' Sub Industry
            messageStr.Append(lousraddressDetails.ctxtGstNumber.Text & mcFieldSeparator) ' '124' Gst no
            messageStr.Append(lousraddressDetails.leServiceState.Text & mcFieldSeparator) ' '125' servicestate

            ' Fields 179 to 184 cover the mother's maiden name, the two prefixes, the
            ' father/spouse EditValue, the relationship and the master PAN.
            messageStr.Append(lousrClientDetails.ctxtMothersMaidenName.Text.Trim & mcFieldSeparator) ' '126' Mother Maiden
            messageStr.Append(lousrClientDetails.lePrefix.Text & mcFieldSeparator) ' ' Prefix
            messageStr.Append(lousrClientDetails.lefatherprefix.Text.Trim & mcFieldSeparator) ' ' Father Prefix

            messageStr.Append(lousrClientDetails.lefatherspouse.EditValue & mcFieldSeparator) ' '1Fat/Spouse
            messageStr.Append(loUsrcontactDetails.leRelationship.Text.Trim & mcFieldSeparator) ' '1SecRelation'
            messageStr.Append(loUsrcontactDetails.ctxtMasterPan.Text.Trim & mcFieldSeparator) ' ''Master PAN'

            ' PROXY
            messageStr.Append(lousrproxyDetails.ctxtproxyrefno.Text.Trim & mcFieldSeparator) ' '131' proxy refno
            messageStr.Append(lousrproxyDetails.ctxtproxyname.Text.Trim & mcFieldSeparator) '''''PROXY NAME'
            messageStr.Append(lousrproxyDetails.leProxyRelation.Text.Trim & mcFieldSeparator) '' 'PROXY RELATION'
            messageStr.Append(lousrproxyDetails.ctxtproxyaddress1.Text.Trim & mcFieldSeparator) ''PROXY ADD1'
            messageStr.Append(lousrproxyDetails.ctxtproxyaddress2.Text.Trim & mcFieldSeparator) ''PROXY ADD2'
            messageStr.Append(lousrproxyDetails.ctxtproxyaddress3.Text.Trim & mcFieldSeparator) ''PROXY ADD3'
            messageStr.Append(lousrproxyDetails.ctxtproxycity.Text.Trim & mcFieldSeparator) ''PROXY city'
            messageStr.Append(lousrproxyDetails.leproxystate.Text.Trim & mcFieldSeparator) ''PROXY state'
            messageStr.Append(lousrproxyDetails.ctxtproxycountry.Text.Trim & mcFieldSeparator) ''PROXY country'
            messageStr.Append(lousrproxyDetails.ctxtproxypin.Text.Trim & mcFieldSeparator) ''PROXY pin'
            messageStr.Append(lousrproxyDetails.ctxtproxycontact.Text.Trim & mcFieldSeparator) ''PROXY contact'
            messageStr.Append(lousrproxyDetails.ctxtproxypan.Text.Trim & mcFieldSeparator) ''PROXY PAN'
            ' This block maps the proxy gender with the same three cases and fallback as the
            ' client gender, and writes the result to field 197. Field 198 is the trimmed proxy
            ' date of birth.
            Select Case lousrproxyDetails.leproxygender.Text

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1387612)
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1142905)

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1387594)
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1142965)

                Case A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248416)
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68890)

                Case Else
                    ldValueString = A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403)

            End Select
            messageStr.Append(ldValueString & mcFieldSeparator) 'PROXY gender'
            messageStr.Append(lousrproxyDetails.ddpproxydob.Text.Trim() & mcFieldSeparator) 'PROXY dob'
            ' Fields 199 to 201 write one lookup entry when the box is checked and another when it
            ' is not, rather than "1" and "0". Fields 211, 212 and 216 follow the same pattern.
            messageStr.Append(IIf(lousrOtherDetails.chkPromotionalsms.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & mcFieldSeparator) 'PROMOTIONAL SMS'
            messageStr.Append(IIf(lousrOtherDetails.chkMargintrading.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & mcFieldSeparator) 'MARGIN TRADING'
            messageStr.Append(IIf(lousrOtherDetails.chkSEBI10000retain.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & mcFieldSeparator) 'SEBI 10000 CHECK BOX'

            ' Fields 202 to 205 are the name as per PAN, two EditValues and a trimmed date.
            messageStr.Append(lousrClientDetails.ctxtNameasperpan.Text.Trim & mcFieldSeparator) '''NAME AS PER PAN''
            messageStr.Append(lousrClientDetails.lestockkaf.EditValue & mcFieldSeparator) '''STOCK KAF''
            messageStr.Append(lousrClientDetails.lestockkrastatus.EditValue & mcFieldSeparator) '''STOCK KARA STATUS''
            messageStr.Append(lousrClientDetails.ddpstockkradate.Text.Trim & mcFieldSeparator) '''STOCK KARA DATE''

            ' Fields 206 to 210 come from the segment-details control: the holding type, then the
            ' second and third names and PANs.
            messageStr.Append(lousrsegmentdetails.lestockholdingtype.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrsegmentdetails.ctxtclientname2.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrsegmentdetails.ctxtclientname3.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrsegmentdetails.ctxtclientpan2.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrsegmentdetails.ctxtclientpan3.Text.Trim & mcFieldSeparator)

            messageStr.Append(IIf(lousrOtherDetails.chkMobiletrading.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & mcFieldSeparator) '''MOBILE  TRADING'''
            messageStr.Append(IIf(lousrOtherDetails.chkOdinDiet.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & mcFieldSeparator) '''ON DIET TRADING'''
            ' The scheme code at field 213 is not trimmed. The billing category and status remark
            ' follow as fields 214 and 215.
            messageStr.Append(lousrOtherDetails.ctxtSchemeCode.Text & mcFieldSeparator) '''SCHEME CODE'''

            messageStr.Append(lousrOtherDetails.leldclientpaycategory.Text.Trim & mcFieldSeparator) ' BILLING CATEGORY
            messageStr.Append(lousrOtherDetails.ctxtclientstatusremark.Text.Trim & mcFieldSeparator)

            messageStr.Append(IIf(loUsrcontactDetails.chkFamilyFlag.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & mcFieldSeparator) 'Family Flag Checked
            'AdharNo

            If chkAdharUpdate.Checked = True Then
                messageStr.Append(CType(lousrOtherDetails2.ctxtldadarnumber.Properties, RepositoryItem).AccessibleDescription.Trim() & mcFieldSeparator)
            Else
                messageStr.Append(lousrOtherDetails2.ctxtldadarnumber.Text.Trim & mcFieldSeparator) 'AdharNo
            End If

            ' The internet-trading value and the client category are fields 218 and 219.
            messageStr.Append(lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrOtherDetails2.lelduccclientcategory.Text.Trim & mcFieldSeparator)
            ' Field 220. An EditValue that is Nothing or an empty String gives an empty field. Any
            ' other value is read late-bound through CallByName, using a property whose name comes
            ' from the lookup, so an object without that property raises an exception that the
            ' Catch block handles.
            If lousrOtherDetails2.leldinternetsoftwareprovider.EditValue Is Nothing OrElse (TypeOf lousrOtherDetails2.leldinternetsoftwareprovider.EditValue Is String AndAlso CStr(lousrOtherDetails2.leldinternetsoftwareprovider.EditValue) = "") Then
                messageStr.Append(mcFieldSeparator & "")
            Else
                messageStr.Append(CallByName(lousrOtherDetails2.leldinternetsoftwareprovider.EditValue, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(200136), CallType.Get) & mcFieldSeparator)
            End If
            ' Fields 221 to 225 are the NRI category and the branch, dealer, family and subgroup
            ' codes, each trimmed.
            messageStr.Append(lousrOtherDetails2.leStockNriCategory.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrOtherDetails2.txtBranchcode.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrOtherDetails2.txtDealercode.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrOtherDetails2.txtFamilycode.Text.Trim & mcFieldSeparator)
            messageStr.Append(lousrOtherDetails2.txtSubgroup.Text.Trim & mcFieldSeparator)
            ' Field 226 is appended without its separator. The next line adds it, so the record
            ' holds 226 fields and ends with a separator like every field before it.
            messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67339)) 'subbroke code'

            messageStr.Append(mcFieldSeparator)
            ' The file name comes from a lookup format string with clientCode inserted, followed
            ' by a lookup suffix. It is stored in the form field mcRecordFileName, so it stays set
            ' after the method returns.
            mcRecordFileName = String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431022), clientCode) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1263243)
            ' The local path is LocalWorkFolder, then a lookup string, then the file name. The
            ' upload below receives the folder and the file name separately, so both steps must
            ' use the same mcRecordFileName.
            Dim newline As String = A.c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61106) & mcRecordFileName

            ' If the write fails, the method returns False at once and never attempts the upload.
            If Not WriteTextFile(newline, messageStr.ToString) Then

                Return False
            End If

            ' Within this method, only the upload-failure path hides WaitForm.Instance before
            ' showing its message.
            If Not A.c7f04194d4a9fa2e68032f4981205acf0.UploadFileToRemote(A.c7f04194d4a9fa2e68032f4981205acf0.LocalWorkFolder, mcRecordFileName) Then
                WaitForm.Instance.Visible = False
                Dim dlg As DialogResult = A.c7f04194d4a9fa2e68032f4981205acf0.ShowMessageDialog(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431043), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If


        Catch ex As Exception
            ' Any exception from building, writing or uploading is passed to ReportException
            ' together with this form, and the method returns False.
            A.c7f04194d4a9fa2e68032f4981205acf0.ReportException(ex, Me)
            Return False
        End Try

        ' The method reaches this point only after both the write and the upload have succeeded.
        Return True
    End Function


End Class
