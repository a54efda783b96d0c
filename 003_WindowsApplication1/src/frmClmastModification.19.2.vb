Option Compare Text

Imports System.IO
Imports CCMService.Entity
Imports System.Text
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds one positional, separator-delimited record, writes it to inparam&lt;pFileID&gt;.csv
    ''' in gcLocalOutPutFolder, then sends that file by FTP. It returns True only when both steps
    ''' succeed. Any exception is handled inside and turns into False.
    ''' </summary>
    Private Function CreatePIndexFile(ByVal pFileID As String) As Boolean
        Try
            Dim lcOutFileName As String
            Dim llbGender As String
            ' Reused for the client gender and then the proxy gender. Every branch of each If
            ' chain assigns it, so no value carries over from the first use to the second.
            llbGender = ""

            Dim lcOutContentStr As New StringBuilder

            ' Fields are identified only by position, and every Append adds exactly one value
            ' followed by one separator. Adding, removing or reordering a line shifts every later
            ' field in the file.
            lcOutContentStr.Append("I" & FileSeparator) 'Record Type
            lcOutContentStr.Append(CurrentClientCode & FileSeparator) 'Regisration No.
            ' Blank fields are still appended so that later fields keep their positions.
            lcOutContentStr.Append("" & FileSeparator) 'SB Account no.
            lcOutContentStr.Append(lousraddressDetails.ctxtCorrAddress1.Text.Trim & FileSeparator) 'Corrospondence Address 1
            lcOutContentStr.Append(lousraddressDetails.ctxtCorrAddress2.Text.Trim & FileSeparator) 'Corrospondence Address 2
            lcOutContentStr.Append(lousraddressDetails.ctxtCorrAddress3.Text.Trim & FileSeparator) 'Corrospondence Address 3
            lcOutContentStr.Append(lousraddressDetails.ctxtCorrCountry.Text.Trim & FileSeparator) 'Corrospondence Address 4
            lcOutContentStr.Append(lousraddressDetails.lecorrstate.Text.Trim & FileSeparator) 'Corrospondence Address 5
            lcOutContentStr.Append(lousraddressDetails.ctxtCorrCity.Text.Trim & FileSeparator) 'Corrospondence Address 6
            lcOutContentStr.Append(lousraddressDetails.ctxtCorrPincode.Text.Trim & FileSeparator) 'cor- pincode 7
            lcOutContentStr.Append("" & FileSeparator) 'cor- fax no. 8
            lcOutContentStr.Append("" & FileSeparator) 'cor- office no. 9
            lcOutContentStr.Append("" & FileSeparator) 'cor- Resi No. 10
            lcOutContentStr.Append("" & FileSeparator) 'cor- mobile no. 11
            lcOutContentStr.Append("" & FileSeparator) 'cor- email id 12
            'PERMANANT ADD
            lcOutContentStr.Append(lousraddressDetails.ctxtPerAddress1.Text.Trim & FileSeparator) 'PERMANANT ADDRESS 1 13
            lcOutContentStr.Append(lousraddressDetails.ctxtPerAddress2.Text.Trim & FileSeparator) 'Permananat ADDRESS 2 14
            lcOutContentStr.Append(lousraddressDetails.ctxtPerAddress3.Text.Trim & FileSeparator) 'permananat Address 3 15
            lcOutContentStr.Append(lousraddressDetails.ctxtPerCountry.Text.Trim & FileSeparator) 'permananat Address 4 16
            lcOutContentStr.Append(lousraddressDetails.lepermstate.Text.Trim & FileSeparator) 'permananat Address 5 17
            lcOutContentStr.Append(lousraddressDetails.ctxtPerCity.Text.Trim & FileSeparator) 'permananat Address 6 18
            lcOutContentStr.Append(lousraddressDetails.ctxtPerPincode.Text.Trim & FileSeparator) 'permananat pincode 19
            lcOutContentStr.Append("" & FileSeparator) 'permananat fax no. 20
            lcOutContentStr.Append("" & FileSeparator) 'permananat office no. 21
            lcOutContentStr.Append("" & FileSeparator) 'permananat residence no. 22
            lcOutContentStr.Append("" & FileSeparator) 'permananat mobile no. 23
            lcOutContentStr.Append("" & FileSeparator) 'permananat email id 24

            ' CONTACT DITAILS
            If chkContactDetails.Checked = True Then
                lcOutContentStr.Append(loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.Trim & FileSeparator) 'Mobile Number 25
            Else
                lcOutContentStr.Append(loUsrcontactDetails.ctxtMobile.Text.Trim & FileSeparator) 'Mobile Number 25
            End If
            lcOutContentStr.Append(loUsrcontactDetails.ctxtOfficeNo.Text.Trim & FileSeparator) 'Office number 26
            lcOutContentStr.Append(loUsrcontactDetails.ctxtRegNo.Text.Trim & FileSeparator) 'registration number 27
            lcOutContentStr.Append(loUsrcontactDetails.ctxtFaxNo.Text.Trim & FileSeparator) 'Fax number 28
            If chkContactDetails.Checked = True Then
                lcOutContentStr.Append(loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.Trim & FileSeparator) 'Email id 29
            Else
                lcOutContentStr.Append(loUsrcontactDetails.ctxtEmailId.Text.Trim & FileSeparator) 'Email id 29
            End If
            lcOutContentStr.Append("" & FileSeparator) 'Passport no 30
            lcOutContentStr.Append("" & FileSeparator) 'Passport date of issue 31
            lcOutContentStr.Append("" & FileSeparator) 'Passport date of expiry 32
            lcOutContentStr.Append("" & FileSeparator) 'Passport Place of issue 33
            lcOutContentStr.Append("" & FileSeparator) 'Name of drivinfgLicense 34
            lcOutContentStr.Append("" & FileSeparator) 'DriverLicense date of expiry 35
            lcOutContentStr.Append("" & FileSeparator) 'DriverLicense Place of issue 36
            lcOutContentStr.Append("" & FileSeparator) 'Voters ID card no. 37
            ' These three unlabelled blanks are real fields. Count Append calls, not the trailing
            ' numbers in the comments. For example, Client Status below is field 44, though its
            ' comment says 38.
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            ' Field 44 of the record.
            lcOutContentStr.Append(lousrOtherDetails.leldclientstatus.Text.Trim & FileSeparator) 'Client Status 38
            lcOutContentStr.Append("" & FileSeparator) 'Client NSDL ID 39
            lcOutContentStr.Append("" & FileSeparator) 'Client CSDL ID 40
            lcOutContentStr.Append("" & FileSeparator) 'Demat Acc No. 41
            lcOutContentStr.Append("" & FileSeparator) 'CDSL ACCOUNT (BO Id) 'NEW 42
            lcOutContentStr.Append("" & FileSeparator) 'depository participant name 43

            ' While the box is checked, the value comes from the editor's AccessibleDescription
            ' rather than its displayed text. This value is not trimmed, unlike the mobile and
            ' email fields. Field 50.
            If chkClientDetails.Checked = True Then
                lcOutContentStr.Append(lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription & FileSeparator) 'PAn number 45
            Else
                lcOutContentStr.Append(lousrClientDetails.ctxtPanNumber.Text & FileSeparator) 'PAn number 45
            End If
            lcOutContentStr.Append("" & FileSeparator) 'Ward Code 46
            ' IIf returns 1 or 0, which concatenates as "1" or "0". The permission flags further
            ' down use "Y" and "N" instead, so the two styles are not interchangeable.
            lcOutContentStr.Append(IIf(loUsrcontactDetails.chkEconfirmation.Checked = True, 1, 0) & FileSeparator) 'sms trade 47
            lcOutContentStr.Append("" & FileSeparator) 'Status Remark 48
            ' A single space rather than an empty string, so this field is never empty in the
            ' file.
            lcOutContentStr.Append(" " & FileSeparator) 'Weblogin id 49
            lcOutContentStr.Append("" & FileSeparator) 'lanfest web id 50
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkExeBased.Checked = True, 1, 0) & FileSeparator) 'exe based 51
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkBrowseBased.Checked = True, 1, 0) & FileSeparator) 'browe based 52
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkMobile.Checked = True, 1, 0) & FileSeparator) 'mobile based 53
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkTablet.Checked = True, 1, 0) & FileSeparator) 'tablet based 54
            lcOutContentStr.Append("" & FileSeparator) 'transfer strand 55
            ' EditValue is an Object. When it is Nothing, & yields an empty string, so an
            ' unselected lookup writes an empty field rather than throwing.
            lcOutContentStr.Append(loUsrcontactDetails.leTypeOfServices.EditValue & FileSeparator) 'service strand 56

            'NOMINEE DETAILS
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomName.Text.Trim & FileSeparator) 'Nominee name 57
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomRelation.Text.Trim & FileSeparator) 'nomination relation 58
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomPan.Text.Trim & FileSeparator) 'nominee pan 59
            ' The displayed text of the date editor is written, so this field follows the editor's
            ' display format.
            lcOutContentStr.Append(lousrNomineeDetails.ddpNomDOB.Text & FileSeparator) 'nominee dob 60
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomAdd1.Text.Trim & FileSeparator) 'nominee add1 61
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomAdd2.Text.Trim & FileSeparator) 'nominee add2 62
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomAdd3.Text.Trim & FileSeparator) 'nominee add3 63
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomCity.Text.Trim & FileSeparator) 'nominee add4 64
            lcOutContentStr.Append(lousrNomineeDetails.lenomstate.Text.Trim & FileSeparator) 'nominee add5 65
            lcOutContentStr.Append(lousrNomineeDetails.ntxtNomPinCode.Text.Trim & FileSeparator) 'nominee add6 66
            lcOutContentStr.Append(lousrNomineeDetails.ctxtNomCountry.Text.Trim & FileSeparator) 'nominee add7 67
            lcOutContentStr.Append(lousrNomineeDetails.ntxtNomResNo.Text.Trim & FileSeparator) 'nominee number 68
            lcOutContentStr.Append(lousrNomineeDetails.cTxtNomineeFax.Text.Trim & FileSeparator) 'nominee cfax 69
            lcOutContentStr.Append(lousrNomineeDetails.ntxtNomMobNo.Text.Trim & FileSeparator) 'nominee mobile 70
            lcOutContentStr.Append(IIf(lousrNomineeDetails.chkIsMinor.Checked = True, 1, 0) & FileSeparator) 'nominee minor 71
            lcOutContentStr.Append("" & FileSeparator) 'account of holder 72
            lcOutContentStr.Append("" & FileSeparator) 'pledge flag 73

            'GUARDIAN DETAILS
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarName.Text & FileSeparator) 'guardian name 74
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarRelation.Text & FileSeparator) 'garuardian relation 75
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarPan.Text & FileSeparator) 'guardian pan 76
            ' Trimming only in the test turns whitespace-only text into an empty field. Otherwise
            ' the raw text is written.
            If lousrNomineeDetails.ddpGuarDOB.Text.ToString.Trim = "" Then
                lcOutContentStr.Append("" & FileSeparator) 'garuardian dob 77
            Else
                lcOutContentStr.Append(lousrNomineeDetails.ddpGuarDOB.Text & FileSeparator) 'garuardian dob 77
            End If

            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarAdd1.Text & FileSeparator) 'Guardian add1 78
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarAdd2.Text & FileSeparator) 'Guardian add2 79
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarAdd3.Text & FileSeparator) 'Guardian add3 80
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarCity.Text & FileSeparator) 'Guardian add4 81
            lcOutContentStr.Append(lousrNomineeDetails.legurnomstate.Text & FileSeparator) 'Guardian add5 82
            lcOutContentStr.Append(lousrNomineeDetails.ntxtGuarPinCode.Text & FileSeparator) 'Guardian pincode 83
            lcOutContentStr.Append(lousrNomineeDetails.ctxtGuarCountry.Text & FileSeparator) 'Guardian country 84
            lcOutContentStr.Append(lousrNomineeDetails.ntxtGuarResNo.Text & FileSeparator) 'guardian number 85
            lcOutContentStr.Append(lousrNomineeDetails.ntxtGuarFaxNo.Text & FileSeparator) 'guardian fax 86
            lcOutContentStr.Append(lousrNomineeDetails.ntxtGuarMobNo.Text & FileSeparator) 'guardian mobile 87

            lcOutContentStr.Append("" & FileSeparator) 'Mocation Acc Type 88
            'first ,middle , last name
            lcOutContentStr.Append(lousrClientDetails.ctxtFirstName.Text & FileSeparator) 'First Name 89
            lcOutContentStr.Append(lousrClientDetails.ctxtMiddleName.Text & FileSeparator) 'Middle Name 90
            lcOutContentStr.Append(lousrClientDetails.ctxtLastName.Text & FileSeparator) 'Last Name 91
            lcOutContentStr.Append("" & FileSeparator) 'Phar[ Code 92
            lcOutContentStr.Append("" & FileSeparator) 'Branch Code 93
            lcOutContentStr.Append("" & FileSeparator) 'Sub Broker Id 94
            ' Fifteen unlabelled blank fields, positions 100 to 114. They must stay in place for
            ' TRADER ID to remain field 115.
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator)
            lcOutContentStr.Append("" & FileSeparator) 'TRADER ID 95
            lcOutContentStr.Append("" & FileSeparator) 'clear ca code 96
            lcOutContentStr.Append("" & FileSeparator) 'Beneficiary 97
            lcOutContentStr.Append("" & FileSeparator) 'Client Type 98
            lcOutContentStr.Append("" & FileSeparator) 'Settlement Period 99
            lcOutContentStr.Append("" & FileSeparator) 'Debit balance allowed 100
            lcOutContentStr.Append("" & FileSeparator) 'Instruction 101
            lcOutContentStr.Append("" & FileSeparator) 'Reference to SEBI 102
            lcOutContentStr.Append("" & FileSeparator) 'benificiary 103
            lcOutContentStr.Append("" & FileSeparator) 'dealer 104
            lcOutContentStr.Append("" & FileSeparator) 'Demat Dealer 105
            lcOutContentStr.Append("" & FileSeparator) 'MF Dealer 106
            lcOutContentStr.Append("" & FileSeparator) 'Insurance Dealer 107
            lcOutContentStr.Append("" & FileSeparator) 'Broker1 108
            lcOutContentStr.Append("" & FileSeparator) 'Broker2 109
            lcOutContentStr.Append("" & FileSeparator) 'Branch 110
            lcOutContentStr.Append("" & FileSeparator) 'SubBroker 111
            lcOutContentStr.Append("" & FileSeparator) 'Group 112
            lcOutContentStr.Append("" & FileSeparator) 'Family 113
            lcOutContentStr.Append("" & FileSeparator) 'Allocation Status 114
            lcOutContentStr.Append("" & FileSeparator) 'Alcata yype 115

            ' Computer Sharing ID has to be Y for bulk upload when a nominee is given
            If lousrNomineeDetails.ctxtNomName.Text.Trim = "" Then
                lcOutContentStr.Append("" & FileSeparator) 'Computer Sharing ID 116
            Else
                lcOutContentStr.Append("Y" & FileSeparator) 'Computer Sharing ID 116
            End If
            lcOutContentStr.Append("" & FileSeparator) 'Customer nature
            lcOutContentStr.Append("" & FileSeparator) 'Pool account
            lcOutContentStr.Append("" & FileSeparator) 'Own account
            lcOutContentStr.Append("" & FileSeparator) 'Escrow Account
            lcOutContentStr.Append("" & FileSeparator) 'SLB letter id
            lcOutContentStr.Append("" & FileSeparator) 'SLB letter date
            lcOutContentStr.Append("" & FileSeparator) 'SLB letter code
            lcOutContentStr.Append("" & FileSeparator) 'SLB Client code
            lcOutContentStr.Append(loUsrcontactDetails.ctxtStdCode.Text & FileSeparator) 'STD CODE
            lcOutContentStr.Append("" & FileSeparator) 'CC EMAP
            ' Field 147, although its comment says 117.
            lcOutContentStr.Append(lousrOtherDetails.leldauthotype.Text & FileSeparator) 'AUTHORIZE PERSON TYPE 117
            If lousrOtherDetails.ddpAuthoDate.Text.ToString.Trim = "" Then
                lcOutContentStr.Append("" & FileSeparator) 'NO. AUTHORISATION RECEIVED 118
            Else
                lcOutContentStr.Append(lousrOtherDetails.ddpAuthoDate.Text & FileSeparator) 'NO. AUTHORISATION RECEIVED 118
            End If

            ' Fields 149 to 154. The lookups on this stretch write EditValue, not the displayed
            ' text.
            lcOutContentStr.Append(lousrClientDetails.ctxtFatherHusbandname.Text.Trim & FileSeparator) 'father/husband name 119
            lcOutContentStr.Append(lousrClientDetails.leNationality.EditValue & FileSeparator) 'nationality 120
            lcOutContentStr.Append(lousrClientDetails.ctxtNationalityOther.Text.Trim & FileSeparator) 'nationality other 121
            lcOutContentStr.Append(lousrClientDetails.ddateofbirth.Text & FileSeparator) 'DOB 122
            lcOutContentStr.Append(lousrClientDetails.leOccupation.EditValue & FileSeparator) 'occupation 123
            lcOutContentStr.Append(lousrClientDetails.ctxtOccupationOther.Text.Trim & FileSeparator) 'Other Occupation 124

            lcOutContentStr.Append("" & FileSeparator) 'pension number 125
            lcOutContentStr.Append("" & FileSeparator) 'income remark 126
            lcOutContentStr.Append("" & FileSeparator) 'networth remark 127
            lcOutContentStr.Append("" & FileSeparator) 'Politically exposed 128
            ' Option Compare Text at the top of the file makes these comparisons case-insensitive,
            ' so "Male" also maps to M. Anything else, including an empty selection, becomes a
            ' single space rather than an empty field.
            If lousrClientDetails.leGender.Text = "MALE" Then
                llbGender = "M"
            Else
                If lousrClientDetails.leGender.Text = "FEMALE" Then
                    llbGender = "F"
                Else
                    If lousrClientDetails.leGender.Text = "OTHERS" Then
                        llbGender = "O"
                    Else
                        llbGender = " "
                    End If
                End If
            End If
            ' Field 159.
            lcOutContentStr.Append(llbGender & FileSeparator) 'gender 129
            lcOutContentStr.Append(lousrClientDetails.leMaritalStatus.EditValue & FileSeparator) 'marital status 130
            lcOutContentStr.Append("" & FileSeparator) 'exempt record 131
            lcOutContentStr.Append("" & FileSeparator) 'entity type 132
            lcOutContentStr.Append("" & FileSeparator) 'Bank Master Flag 133
            lcOutContentStr.Append(loUsrcontactDetails.leMobileRelation.EditValue & FileSeparator) 'mobile relation 134
            lcOutContentStr.Append(loUsrcontactDetails.leEmailRelation.EditValue & FileSeparator) ' mail relation 135
            lcOutContentStr.Append("" & FileSeparator) 'LPS 136
            lcOutContentStr.Append("" & FileSeparator) 'PAS 137
            ' Annual income is written as the lookup's EditValue. Net worth is written as the text
            ' box content.
            lcOutContentStr.Append(lousrOtherDetails.leAnnuaIncome.EditValue & FileSeparator) 'annual income 138
            lcOutContentStr.Append(lousrOtherDetails.ctxtNetworthAmount.Text & FileSeparator) 'networth amount 139
            If lousrOtherDetails.ddpNetworthDate.Text = "" Then
                lcOutContentStr.Append("" & FileSeparator) 'networth as on date 140
            Else
                lcOutContentStr.Append(lousrOtherDetails.ddpNetworthDate.Text & FileSeparator) 'networth as on date 140
            End If

            lcOutContentStr.Append("" & FileSeparator) 'metro edusat option 141
            lcOutContentStr.Append("" & FileSeparator) 'metro edusat flag 142
            lcOutContentStr.Append("" & FileSeparator) 'metro edusat 143
            lcOutContentStr.Append("" & FileSeparator) 'metro edusat date 144
            lcOutContentStr.Append("" & FileSeparator) 'client auth holder name 1 145
            lcOutContentStr.Append("" & FileSeparator) 'client auth holder name 2 146
            ' Field 177, although its comment says 148.
            lcOutContentStr.Append(lousraddressDetails.ctxtGstNumber.Text & FileSeparator) '  GST Number 148
            lcOutContentStr.Append(lousraddressDetails.leServiceState.Text & FileSeparator) ' Service State 149
            lcOutContentStr.Append(lousrClientDetails.ctxtMothersMaidenName.Text.Trim & FileSeparator) ' Mothers Maiden Name 150
            lcOutContentStr.Append(lousrClientDetails.lePrefix.Text & FileSeparator) ' Client Prefix 151
            lcOutContentStr.Append(lousrClientDetails.lefatherprefix.Text.Trim & FileSeparator) ' Father/Spouse Prefix 152
            lcOutContentStr.Append(lousrClientDetails.lefatherspouse.EditValue & FileSeparator) ' Father/Spouse 153
            lcOutContentStr.Append(loUsrcontactDetails.leRelationship.Text.Trim & FileSeparator) ' Relationship 154
            lcOutContentStr.Append(loUsrcontactDetails.ctxtMasterPan.Text.Trim & FileSeparator) ' PAN Validation Logic 155
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxyrefno.Text.Trim & FileSeparator) ' Proxy ref no 156
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxyname.Text.Trim & FileSeparator) ' Proxy Holder Name 157
            lcOutContentStr.Append(lousrproxyDetails.leProxyRelation.Text.Trim & FileSeparator) ' Proxy Holder Relation 158
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxyaddress1.Text.Trim & FileSeparator) ' Proxy Holder Correspondence Address Line 1 159
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxyaddress2.Text.Trim & FileSeparator) ' Proxy Holder Correspondence Address Line 2 160
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxyaddress3.Text.Trim & FileSeparator) ' Proxy Holder Correspondence Address Line 3 161
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxycity.Text.Trim & FileSeparator) ' Proxy Holder City 162
            lcOutContentStr.Append(lousrproxyDetails.leproxystate.Text.Trim & FileSeparator) ' Proxy Holder State 163
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxycountry.Text.Trim & FileSeparator) ' Proxy Holder Country 164
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxypin.Text.Trim & FileSeparator) ' Proxy Holder Pin Code 165
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxycontact.Text.Trim & FileSeparator) ' Proxy Holder Resi No 166
            lcOutContentStr.Append(lousrproxyDetails.ctxtproxypan.Text.Trim & FileSeparator) ' Proxy Holder Pan No 167
            ' The same mapping as the client gender: M, F or O, case-insensitive, with a single
            ' space for anything else.
            If lousrproxyDetails.leproxygender.Text = "MALE" Then
                llbGender = "M"
            Else
                If lousrproxyDetails.leproxygender.Text = "FEMALE" Then
                    llbGender = "F"
                Else
                    If lousrproxyDetails.leproxygender.Text = "OTHERS" Then
                        llbGender = "O"
                    Else
                        llbGender = " "
                    End If
                End If
            End If
            ' Field 197.
            lcOutContentStr.Append(llbGender & FileSeparator) 'Proxy Holder Gender 168
            lcOutContentStr.Append(lousrproxyDetails.ddpproxydob.Text.Trim & FileSeparator) ' Proxy Holder Date of Birth 169
            ' These permission flags use "Y" or "N", not 1 or 0.
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkPromotionalsms.Checked = True, "Y", "N") & FileSeparator) '  Promotional SMS 170
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkMargintrading.Checked = True, "Y", "N") & FileSeparator) '  Margin Trading 171
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkSEBI10000retain.Checked = True, "Y", "N") & FileSeparator) '  SEBI10000Rule 172
            lcOutContentStr.Append(lousrClientDetails.ctxtNameasperpan.Text.Trim & FileSeparator) '  Name AS PER PAN 173
            lcOutContentStr.Append(lousrClientDetails.lestockkaf.EditValue & FileSeparator) '  Stock KRA Form 174
            lcOutContentStr.Append(lousrClientDetails.lestockkrastatus.EditValue & FileSeparator) ' Stock KRA Status 175
            lcOutContentStr.Append(lousrClientDetails.ddpstockkradate.Text.Trim & FileSeparator) '  Date of updation of Stock KRA 176

            lcOutContentStr.Append(lousrsegmentdetails.lestockholdingtype.Text.Trim & FileSeparator) ' stock holding type 177
            lcOutContentStr.Append(lousrsegmentdetails.ctxtclientname2.Text.Trim & FileSeparator) ' Client Auth Holder Name Second 178
            lcOutContentStr.Append(lousrsegmentdetails.ctxtclientname3.Text.Trim & FileSeparator) ' Client Auth Holder Name Third 179
            lcOutContentStr.Append(lousrsegmentdetails.ctxtclientpan2.Text.Trim & FileSeparator) ' Client PAN Two 180
            lcOutContentStr.Append(lousrsegmentdetails.ctxtclientpan3.Text.Trim & FileSeparator) ' Client PAN Three 181
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkMobiletrading.Checked = True, "Y", "N") & FileSeparator) '  Mobile Trading Permission 182
            lcOutContentStr.Append(IIf(lousrOtherDetails.chkOdinDiet.Checked = True, "Y", "N") & FileSeparator) '  Odin Diet Permission  183
            lcOutContentStr.Append(lousrOtherDetails.ctxtSchemeCode.Text & FileSeparator) '  Odin Diet Scheme Code 184
            lcOutContentStr.Append(lousrOtherDetails.leldclientpaycategory.Text.Trim & FileSeparator) '  Odin Diet Client Payment Category 185
            lcOutContentStr.Append(lousrOtherDetails.ctxtclientstatusremark.Text.Trim & FileSeparator) '  Odin Diet Client Status Remark 186
            lcOutContentStr.Append(IIf(loUsrcontactDetails.chkFamilyFlag.Checked = True, "Y", "N") & FileSeparator) '  Family Flag For NCL 187
            ' Like the contact and client checks above: when checked, the Aadhar field takes the
            ' editor's AccessibleDescription instead of the visible text.
            If chkAdharUpdate.Checked = True Then
                lcOutContentStr.Append(lousrOtherDetails2.ctxtldadarnumber.Properties.AccessibleDescription.Trim & FileSeparator) ' Aadhar Number 188
            Else
                lcOutContentStr.Append(lousrOtherDetails2.ctxtldadarnumber.Text.Trim & FileSeparator) ' Aadhar Number 188
            End If
            lcOutContentStr.Append(lousrOtherDetails2.ctxtldinternettradingclient.Text.Trim & FileSeparator) '  Internet Trading Client ID  189
            lcOutContentStr.Append(lousrOtherDetails2.lelduccclientcategory.Text.Trim & FileSeparator) ' UCC Client Category  190
            ' When the provider is unset, this writes an empty field before the late-bound Trim on
            ' EditValue is ever reached.
            If lousrOtherDetails2.leldinternetsoftwareprovider.EditValue = Nothing Then
                lcOutContentStr.Append("" & FileSeparator) ' Internet Software Provider   191
            Else
                lcOutContentStr.Append(lousrOtherDetails2.leldinternetsoftwareprovider.EditValue.Trim & FileSeparator) ' Internet Software Provider   191
            End If
            lcOutContentStr.Append(lousrOtherDetails2.leStockNriCategory.Text.Trim & FileSeparator) 'Stock NRI Category '   192
            ' Field 222, the last field, although its comment says 193. Every field, this one
            ' included, is followed by a separator.
            lcOutContentStr.Append(lousrOtherDetails2.txtBranchcode.Text.Trim & FileSeparator) 'Branch Code '   193

            ' Because each field adds its own separator, the record line ends with a separator
            ' before the CRLF.
            lcOutContentStr.Append(vbCrLf)
            ' This places one separator alone after the line break, so the file ends with it on a
            ' second line.
            lcOutContentStr.Append(FileSeparator)

            ' For example, pFileID "123" gives "inparam123.csv". The name is kept in
            ' mcinParamFileName and also passed to the transfer below.
            mcinParamFileName = String.Format("inparam{0}", pFileID) + ".csv"
            lcOutFileName = gcLocalOutPutFolder & "\" & mcinParamFileName

            ' On a write failure, the method returns False without showing the transfer message
            ' below, and no FTP transfer is attempted.
            If WriteDataToFile(lcOutFileName, lcOutContentStr.ToString) = False Then
                Return False
            End If

            ' The transfer takes the folder and the file name separately, not the combined path
            ' built above.
            If Ftptransfer(gcLocalOutPutFolder, mcinParamFileName) = False Then
                ' The wait form is switched off before the message box is shown.
                WaitForm.Instance("Loading...", Nothing) = False
                Call ZensatroShowMessage("Unable to transfer PIndex File.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                Return False
            End If

        Catch ex As Exception
            ' Every exception raised while building, writing or sending the record ends here and
            ' becomes a False result.
            CatchOperations(ex, Me)
            Return False
        End Try
        ' Reached only when both the local write and the FTP transfer have succeeded.
        Return True
    End Function
End Class
