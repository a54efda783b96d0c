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
    ''' Builds one client record as a delimited string, writes it to a file named from clientCode,
    ''' then hands that file on. Returns False if the write fails, the handoff fails, or anything
    ''' throws, and True only when both steps succeed. The code field inside the record comes from
    ''' CurrentClientCode, not from clientCode.
    ''' </summary>
    Private Function BuildClientModificationFile(ByVal clientCode As String) As Boolean

        Try

            ' This variable is reused. It holds the client gender code and is then overwritten
            ' with the proxy gender code, so each value must be appended before it is reassigned.
            Dim ldValueString As String = ""
            ' The record is positional. Each field ends with the separator
            ' ce426dfddd3091ea09037ba18d6521a9e, so inserting, removing or reordering any append
            ' shifts every later field. Positions come from counting appends, not from the numbers
            ' in the trailing comments.
            Dim messageStr As StringBuilder = New StringBuilder()


            ' The first field is a fixed value, not taken from the form.
            messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(135876) & ce426dfddd3091ea09037ba18d6521a9e)

            ' client code : 2
            messageStr.Append(CurrentClientCode & ce426dfddd3091ea09037ba18d6521a9e)

            'client name 3
            messageStr.Append(If(ce426dfddd3091ea09037ba18d6521a9e, ""))

            ' communication address
            messageStr.Append(lousraddressDetails.ctxtCorrAddress1.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            ' The address parts are trimmed, so an address line of only spaces is written as an
            ' empty field.
            messageStr.Append(lousraddressDetails.ctxtCorrAddress2.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' address 2
            messageStr.Append(lousraddressDetails.ctxtCorrAddress3.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' address 3
            messageStr.Append(lousraddressDetails.ctxtCorrCountry.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' country 
            messageStr.Append(lousraddressDetails.lecorrstate.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' state
            messageStr.Append(lousraddressDetails.ctxtCorrCity.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) 'city
            messageStr.Append(lousraddressDetails.ctxtCorrPincode.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) 'pincode


            ' Appending the separator followed by "" writes an empty field. It still counts as one
            ' position, so these lines cannot be dropped even though they carry no data.
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'comm address fax -- 12
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'address other reans -- 13
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'resi no -- 14
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'off no -- 15
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'mobile no -- 16

            'permanent address
            messageStr.Append(lousraddressDetails.ctxtPerAddress1.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousraddressDetails.ctxtPerAddress2.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' address 2
            messageStr.Append(lousraddressDetails.ctxtPerAddress3.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' address 3
            messageStr.Append(lousraddressDetails.ctxtPerCountry.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' country 
            messageStr.Append(lousraddressDetails.lepermstate.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' state
            messageStr.Append(lousraddressDetails.ctxtPerCity.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) 'city
            messageStr.Append(lousraddressDetails.ctxtPerPincode.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) 'pincode


            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'perm address fax -- 24
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' permanent address -- 25 
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") '  perm resi no -- 26
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") '  perm residence fax no -- 27
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") '  perm office no-- 28


            ' When chkContactDetails is checked, the mobile number is read from the editor's
            ' Properties.AccessibleDescription rather than its visible Text. Both branches trim
            ' and append exactly one separator, so the field count does not depend on the
            ' checkbox.
            If chkContactDetails.Checked = True Then
                ' The cast to RepositoryItem is what gives access to AccessibleDescription on the
                ' editor's Properties.
                messageStr.Append(CType(loUsrcontactDetails.ctxtMobile.Properties, RepositoryItem).AccessibleDescription.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            Else
                messageStr.Append(loUsrcontactDetails.ctxtMobile.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            End If

            ' 29
            messageStr.Append(loUsrcontactDetails.ctxtOfficeNo.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' Tel Office 
            messageStr.Append(loUsrcontactDetails.ctxtRegNo.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' Tel Reg


            messageStr.Append(loUsrcontactDetails.ctxtFaxNo.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' Fax Other No

            ' The email field uses the same checked/unchecked source rule as the mobile field
            ' above.
            If chkContactDetails.Checked = True Then
                messageStr.Append(CType(loUsrcontactDetails.ctxtEmailId.Properties, RepositoryItem).AccessibleDescription.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            Else
                messageStr.Append(loUsrcontactDetails.ctxtEmailId.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            End If

            ' 33
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'occupationcode 
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'occupationname
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'annual income
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' networth 
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'networth as on

            '36   
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") '  industry code 
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' industryname
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'birthincorporationdate
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'Place of birthincorporation'19'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' countrycode'20'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") '21 countryname'

            ' 40
            messageStr.Append(lousrOtherDetails.leldclientstatus.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' client status
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'category code'23'

            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'category name'24'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'status code'25'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'statusname'26'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'purposecode'27'

            ' 45  
            If chkClientDetails.Checked = True Then
                ' The PAN is written untrimmed in both branches, unlike the mobile and email
                ' fields. Surrounding spaces reach the file as entered.
                messageStr.Append(CType(lousrClientDetails.ctxtPanNumber.Properties, RepositoryItem).AccessibleDescription & ce426dfddd3091ea09037ba18d6521a9e)
            Else
                messageStr.Append(lousrClientDetails.ctxtPanNumber.Text & ce426dfddd3091ea09037ba18d6521a9e)
            End If

            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '30'

            ' IIf yields the integer 1 or 0, and & turns it into the text "1" or "0". Both arms
            ' are constants, so IIf evaluating both sides has no side effect here.
            messageStr.Append(IIf(loUsrcontactDetails.chkEconfirmation.Checked = True, 1, 0) & ce426dfddd3091ea09037ba18d6521a9e) ' '31' Econfirmation
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '32'


            ' 49  
            messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5403) & ce426dfddd3091ea09037ba18d6521a9e) ' '33'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '34'
            ' The trading-mode flags in this group are written as 1/0. The flags further down use
            ' a different pair of values, so each field's encoding must be kept as it is.
            messageStr.Append(IIf(lousrOtherDetails.chkExeBased.Checked = True, 1, 0) & ce426dfddd3091ea09037ba18d6521a9e) ' '35'
            messageStr.Append(IIf(lousrOtherDetails.chkBrowseBased.Checked = True, 1, 0) & ce426dfddd3091ea09037ba18d6521a9e) ' '36' Brow Based
            messageStr.Append(IIf(lousrOtherDetails.chkMobile.Checked = True, 1, 0) & ce426dfddd3091ea09037ba18d6521a9e) ' '37' Mobile Based
            messageStr.Append(IIf(lousrOtherDetails.chkTablet.Checked = True, 1, 0) & ce426dfddd3091ea09037ba18d6521a9e) ' '38' Tablet Based
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '39' ARD 
            ' A lookup's EditValue is concatenated directly. If nothing is selected and EditValue
            ' is Nothing, & treats it as an empty string and the field stays empty.
            messageStr.Append(loUsrcontactDetails.leTypeOfServices.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '40' Type Of Services
            messageStr.Append(lousrNomineeDetails.ctxtNomName.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' '41' Nom Name
            messageStr.Append(lousrNomineeDetails.ctxtNomRelation.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' '42' Nom Relation
            messageStr.Append(lousrNomineeDetails.ctxtNomPan.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) ' '43' Nom Pan
            ' The date is written as the editor's display text, so its format follows the editor's
            ' display settings rather than a fixed pattern.
            messageStr.Append(lousrNomineeDetails.ddpNomDOB.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '44' Nom DOB
            messageStr.Append(lousrNomineeDetails.ctxtNomAdd1.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '45' Nom Add1
            messageStr.Append(lousrNomineeDetails.ctxtNomAdd2.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '46' Nom Add2
            messageStr.Append(lousrNomineeDetails.ctxtNomAdd3.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '47' Nom Add3
            messageStr.Append(lousrNomineeDetails.ctxtNomCity.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '48' Nom Add4 for City
            messageStr.Append(lousrNomineeDetails.lenomstate.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '49' Nom State
            messageStr.Append(lousrNomineeDetails.ntxtNomPinCode.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '50' Nom OtherPinCode
            messageStr.Append(lousrNomineeDetails.ctxtNomCountry.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '51' Nom Country
            messageStr.Append(lousrNomineeDetails.ntxtNomResNo.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '52' Nom Resi NO
            messageStr.Append(lousrNomineeDetails.cTxtNomineeFax.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '53' Nom Fax no
            messageStr.Append(lousrNomineeDetails.ntxtNomMobNo.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '54' Nom Mobile No
            ' The minor flag is 1/0, in the same encoding as Econfirmation.
            messageStr.Append(IIf(lousrNomineeDetails.chkIsMinor.Checked = True, 1, 0) & ce426dfddd3091ea09037ba18d6521a9e) ' '55' Is Minor no
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '56' is intermodiary
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '57' intermediary type
            ' The guardian fields are written untrimmed, unlike the nominee fields above.
            messageStr.Append(lousrNomineeDetails.ctxtGuarName.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '58' Guar Name
            messageStr.Append(lousrNomineeDetails.ctxtGuarRelation.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '59' Guar Relation
            messageStr.Append(lousrNomineeDetails.ctxtGuarPan.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '60' Guar Pan

            ' 65
            If lousrNomineeDetails.ddpGuarDOB.Text.ToString.Trim = "" Then
                ' A guardian DOB that is blank or only spaces gives an empty field. Otherwise the
                ' untrimmed text is written.
                messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  ' '61' Guar DOB
            Else
                messageStr.Append(lousrNomineeDetails.ddpGuarDOB.Text & ce426dfddd3091ea09037ba18d6521a9e)  ' '61' Guar DOB
            End If
            messageStr.Append(lousrNomineeDetails.ctxtGuarAdd1.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '62' Guar Add1
            messageStr.Append(lousrNomineeDetails.ctxtGuarAdd2.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '63' Guar Add2
            messageStr.Append(lousrNomineeDetails.ctxtGuarAdd3.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '64' Guar Add3
            messageStr.Append(lousrNomineeDetails.ctxtGuarCity.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '65' Guar Add4 for City
            messageStr.Append(lousrNomineeDetails.legurnomstate.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '66' Guar State
            messageStr.Append(lousrNomineeDetails.ntxtGuarPinCode.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '67' Guar Other PinCode
            messageStr.Append(lousrNomineeDetails.ctxtGuarCountry.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '68' Guar Country
            messageStr.Append(lousrNomineeDetails.ntxtGuarResNo.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '69' Guar Resi No
            messageStr.Append(lousrNomineeDetails.ntxtGuarFaxNo.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '70' Guar Fax No
            messageStr.Append(lousrNomineeDetails.ntxtGuarMobNo.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '71 Guar MobileNO
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '72 GuarOfficeNO
            ' The client name parts are written untrimmed.
            messageStr.Append(lousrClientDetails.ctxtFirstName.Text & ce426dfddd3091ea09037ba18d6521a9e) ' Client FirstName
            messageStr.Append(lousrClientDetails.ctxtMiddleName.Text & ce426dfddd3091ea09037ba18d6521a9e) ' Client MiddleName
            messageStr.Append(lousrClientDetails.ctxtLastName.Text & ce426dfddd3091ea09037ba18d6521a9e) ' Client LastName
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'ConfirmationName'76'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'AccountslipName'77'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")    'Accountslip'78'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'ConfirmationName'79'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'AccountslipName'80'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'eContractNote'81'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'HoldHtml'82'


            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'BankCredit'83'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'Branch'84'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'AccountType'85'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'AccountNumber'86'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'micr'87'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'flagactivestatus'88'


            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'DPType'89'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'DPCode'90'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") 'dpname'90'
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  'ClientCode'91'
            ' These unlabelled empty fields still count as positions. Their number fixes where the
            ' nominee flag below lands.
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")

            ' With no nominee name this field is empty. Otherwise it is the same fixed value
            ' written for a checked box further down. The flag depends only on the name, not on
            ' any other nominee field.
            If lousrNomineeDetails.ctxtNomName.Text.Trim() = "" Then
                messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            Else
                messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193) & ce426dfddd3091ea09037ba18d6521a9e)
            End If

            ' These are further empty positions; the count must stay as it is.
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            messageStr.Append(loUsrcontactDetails.ctxtStdCode.Text & ce426dfddd3091ea09037ba18d6521a9e)  ' '92'  std code
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  '93'tel res no
            messageStr.Append(lousrOtherDetails.leldauthotype.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '94' Authorisation type
            ' An authorisation date that is blank or only spaces gives an empty field.
            If lousrOtherDetails.ddpAuthoDate.Text.ToString.Trim = "" Then
                messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")  '95' authorisation date
            Else
                messageStr.Append(lousrOtherDetails.ddpAuthoDate.Text & ce426dfddd3091ea09037ba18d6521a9e)  '95' authorisation date
            End If

            messageStr.Append(lousrClientDetails.ctxtFatherHusbandname.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '96' father husbandname
            ' Nationality, occupation and marital status write the lookup's EditValue, not its
            ' display text.
            messageStr.Append(lousrClientDetails.leNationality.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '97' nationality
            messageStr.Append(lousrClientDetails.ctxtNationalityOther.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '98' nationalityOther
            messageStr.Append(lousrClientDetails.ddateofbirth.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '99' DOB
            messageStr.Append(lousrClientDetails.leOccupation.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '100' Occupation
            messageStr.Append(lousrClientDetails.ctxtOccupationOther.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '101' occupation Other
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '102' Father Husband Combo
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '103' Marital
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '104' Spouse
            ' This unlabelled empty field sits between Spouse and gender; removing it moves gender
            ' into the wrong slot.
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")

            ' Under Option Compare Text, these Select Case matches ignore case. Any display text
            ' other than the three listed, including blank, falls to Case Else.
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

            ' This writes the mapped gender code, not the text shown in the editor.
            messageStr.Append(ldValueString & ce426dfddd3091ea09037ba18d6521a9e) ' '105' gender
            messageStr.Append(lousrClientDetails.leMaritalStatus.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '106' marital Status
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '107' PassportNo
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '108' PassportNo validity
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '109' Drivinglicenceno
            messageStr.Append(loUsrcontactDetails.leMobileRelation.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '110' Email mobilrelation
            messageStr.Append(loUsrcontactDetails.leEmailRelation.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '111' emailrelation

            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '112' Other officer Dealt

            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '113'
            messageStr.Append(lousrOtherDetails.leAnnuaIncome.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '114' Annual Income
            messageStr.Append(lousrOtherDetails.ctxtNetworthAmount.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '115' Networth

            ' This date is compared without Trim, unlike the guardian and authorisation dates.
            ' Text of only spaces is written as it stands.
            If lousrOtherDetails.ddpNetworthDate.Text = "" Then
                messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '116' Networth As On
            Else
                messageStr.Append(lousrOtherDetails.ddpNetworthDate.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '116' Networth As On
            End If

            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '117' Occupation Code
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '118' Sub Occupation Code
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '119' Occupation Others
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '120' Business Name Speculative acntname

            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '121' Place of Birth
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "") ' '122' Sub Industry
            ' GST number and service state are read from the address details control and written
            ' untrimmed.
            messageStr.Append(lousraddressDetails.ctxtGstNumber.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '124' Gst no
            messageStr.Append(lousraddressDetails.leServiceState.Text & ce426dfddd3091ea09037ba18d6521a9e) ' '125' servicestate

            messageStr.Append(lousrClientDetails.ctxtMothersMaidenName.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '126' Mother Maiden
            messageStr.Append(lousrClientDetails.lePrefix.Text & ce426dfddd3091ea09037ba18d6521a9e) ' ' Prefix
            messageStr.Append(lousrClientDetails.lefatherprefix.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' ' Father Prefix

            ' This field writes EditValue, while the prefix fields before it write display Text.
            messageStr.Append(lousrClientDetails.lefatherspouse.EditValue & ce426dfddd3091ea09037ba18d6521a9e) ' '1Fat/Spouse
            messageStr.Append(loUsrcontactDetails.leRelationship.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '1SecRelation'
            messageStr.Append(loUsrcontactDetails.ctxtMasterPan.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' ''Master PAN'

            ' PROXY
            messageStr.Append(lousrproxyDetails.ctxtproxyrefno.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' '131' proxy refno
            messageStr.Append(lousrproxyDetails.ctxtproxyname.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) '''''PROXY NAME'
            messageStr.Append(lousrproxyDetails.leProxyRelation.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) '' 'PROXY RELATION'
            messageStr.Append(lousrproxyDetails.ctxtproxyaddress1.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY ADD1'
            messageStr.Append(lousrproxyDetails.ctxtproxyaddress2.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY ADD2'
            messageStr.Append(lousrproxyDetails.ctxtproxyaddress3.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY ADD3'
            messageStr.Append(lousrproxyDetails.ctxtproxycity.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY city'
            messageStr.Append(lousrproxyDetails.leproxystate.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY state'
            messageStr.Append(lousrproxyDetails.ctxtproxycountry.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY country'
            messageStr.Append(lousrproxyDetails.ctxtproxypin.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY pin'
            messageStr.Append(lousrproxyDetails.ctxtproxycontact.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY contact'
            messageStr.Append(lousrproxyDetails.ctxtproxypan.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ''PROXY PAN'
            ' The proxy gender uses the same mapping as the client gender at the earlier Select
            ' Case. Changing one without the other gives the two gender fields different codes for
            ' the same choice.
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
            messageStr.Append(ldValueString & ce426dfddd3091ea09037ba18d6521a9e) 'PROXY gender'
            ' The proxy DOB is written as trimmed display text, with no blank check. An empty
            ' editor simply gives an empty field.
            messageStr.Append(lousrproxyDetails.ddpproxydob.Text.Trim() & ce426dfddd3091ea09037ba18d6521a9e) 'PROXY dob'
            ' Checked writes one fixed value and unchecked another, not 1/0. The checked value is
            ' the same one used for the nominee flag.
            messageStr.Append(IIf(lousrOtherDetails.chkPromotionalsms.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & ce426dfddd3091ea09037ba18d6521a9e) 'PROMOTIONAL SMS'
            messageStr.Append(IIf(lousrOtherDetails.chkMargintrading.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & ce426dfddd3091ea09037ba18d6521a9e) 'MARGIN TRADING'
            messageStr.Append(IIf(lousrOtherDetails.chkSEBI10000retain.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & ce426dfddd3091ea09037ba18d6521a9e) 'SEBI 10000 CHECK BOX'

            messageStr.Append(lousrClientDetails.ctxtNameasperpan.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) '''NAME AS PER PAN''
            ' The stock KAF and KRA status write EditValue; the KRA date writes trimmed display
            ' text.
            messageStr.Append(lousrClientDetails.lestockkaf.EditValue & ce426dfddd3091ea09037ba18d6521a9e) '''STOCK KAF''
            messageStr.Append(lousrClientDetails.lestockkrastatus.EditValue & ce426dfddd3091ea09037ba18d6521a9e) '''STOCK KARA STATUS''
            messageStr.Append(lousrClientDetails.ddpstockkradate.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) '''STOCK KARA DATE''

            ' The holding type and the second and third holder names and PANs are written trimmed.
            ' Empty inputs still keep their positions.
            messageStr.Append(lousrsegmentdetails.lestockholdingtype.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrsegmentdetails.ctxtclientname2.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrsegmentdetails.ctxtclientname3.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrsegmentdetails.ctxtclientpan2.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrsegmentdetails.ctxtclientpan3.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)

            ' This uses the same checked/unchecked value pair as the other flags in this group.
            messageStr.Append(IIf(lousrOtherDetails.chkMobiletrading.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & ce426dfddd3091ea09037ba18d6521a9e) '''MOBILE  TRADING'''
            messageStr.Append(IIf(lousrOtherDetails.chkOdinDiet.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & ce426dfddd3091ea09037ba18d6521a9e) '''ON DIET TRADING'''
            messageStr.Append(lousrOtherDetails.ctxtSchemeCode.Text & ce426dfddd3091ea09037ba18d6521a9e) '''SCHEME CODE'''

            messageStr.Append(lousrOtherDetails.leldclientpaycategory.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) ' BILLING CATEGORY
            messageStr.Append(lousrOtherDetails.ctxtclientstatusremark.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)

            ' This uses the same checked/unchecked value pair as the other flags.
            messageStr.Append(IIf(loUsrcontactDetails.chkFamilyFlag.Checked = True, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2193), A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2134)) & ce426dfddd3091ea09037ba18d6521a9e) 'Family Flag Checked
            'AdharNo

            If chkAdharUpdate.Checked = True Then
                ' When chkAdharUpdate is checked, the number comes from AccessibleDescription,
                ' following the same pattern as the contact and PAN fields.
                messageStr.Append(CType(lousrOtherDetails2.ctxtldadarnumber.Properties, RepositoryItem).AccessibleDescription.Trim() & ce426dfddd3091ea09037ba18d6521a9e)
            Else
                messageStr.Append(lousrOtherDetails2.ctxtldadarnumber.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e) 'AdharNo
            End If

            messageStr.Append(lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrOtherDetails2.lelduccclientcategory.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            ' When no provider is selected, the field is empty.
            If lousrOtherDetails2.leldinternetsoftwareprovider.EditValue Is Nothing OrElse (TypeOf lousrOtherDetails2.leldinternetsoftwareprovider.EditValue Is String AndAlso CStr(lousrOtherDetails2.leldinternetsoftwareprovider.EditValue) = "") Then
                messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e & "")
            Else
                ' Otherwise a property is read late-bound from the selected item by name through
                ' CallByName. If the item lacks that property, the call throws, the catch below
                ' reports it, and the method returns False.
                messageStr.Append(CallByName(lousrOtherDetails2.leldinternetsoftwareprovider.EditValue, A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(200136), CallType.Get) & ce426dfddd3091ea09037ba18d6521a9e)
            End If
            messageStr.Append(lousrOtherDetails2.leStockNriCategory.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrOtherDetails2.txtBranchcode.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrOtherDetails2.txtDealercode.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrOtherDetails2.txtFamilycode.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            messageStr.Append(lousrOtherDetails2.txtSubgroup.Text.Trim & ce426dfddd3091ea09037ba18d6521a9e)
            ' This last data field is appended without a trailing separator.
            messageStr.Append(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67339)) 'subbroke code'

            ' This single separator closes the last field, so the record ends with exactly one
            ' separator.
            messageStr.Append(ce426dfddd3091ea09037ba18d6521a9e)
            ' The file name comes from clientCode plus a fixed suffix. It is kept in a member
            ' field because the handoff below needs it again.
            c3242102bf262d1ee06c5d31d72793753 = String.Format(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431022), clientCode) & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1263243)
            ' This holds the full file path: the directory, a fixed joining string, and the file
            ' name.
            Dim newline As String = A.c7f04194d4a9fa2e68032f4981205acf0.c596efb06406ad732749e7802ed08e9f6 & A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61106) & c3242102bf262d1ee06c5d31d72793753

            ' The record is written as one string to that path. If the write fails, the method
            ' stops here and the handoff is never attempted.
            If Not c28ba3f96ada293e411c505673b7f58f3(newline, messageStr.ToString) Then

                Return False
            End If

            ' The handoff receives the directory and file name separately, matching how the path
            ' was built.
            If Not A.c7f04194d4a9fa2e68032f4981205acf0.cb79709a5f2558736af1ce35c73716d57(A.c7f04194d4a9fa2e68032f4981205acf0.c596efb06406ad732749e7802ed08e9f6, c3242102bf262d1ee06c5d31d72793753) Then
                ' The wait form is hidden before the message box is shown.
                WaitForm.Instance.Visible = False
                Dim dlg As DialogResult = A.c7f04194d4a9fa2e68032f4981205acf0.cab36d7e549fc5efaeba11ad99273fbf6(A.ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3431043), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If


        Catch ex As Exception
            ' Any exception from reading the controls, the late-bound call, the write or the
            ' handoff ends here. It is passed with this form to the handler, and the method
            ' returns False instead of letting the exception propagate.
            A.c7f04194d4a9fa2e68032f4981205acf0.c90c16509261287f1b6dea34b7519007c(ex, Me)
            Return False
        End Try

        ' This is reached only when both the write and the handoff succeeded.
        Return True
    End Function


End Class
