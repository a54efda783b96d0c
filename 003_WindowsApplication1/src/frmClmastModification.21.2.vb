' Builds and sends a CSV record of the client-master fields an operator chose to change. For each
' section whose checkbox is ticked, it calls changedetails with a section label, a field label,
' the trimmed value now in the matching user-control editor, the trimmed value from row 0 of the
' loaded table, a section number and a Boolean. The run stops with False when a tested call
' returns False. After the sections, a separator line is appended, the buffer is written to
' ChangesDetails<id>.csv in the local output folder, and the file is sent with Ftptransfer. Any
' exception goes to CatchOperations and gives False, and Option Compare Text makes every string =
' comparison here case-insensitive.
Option Compare Text

Imports System.IO
Imports CommonModule
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity.ClientMaster
Imports CCMService.Entity
Imports ZENSATRO.CCMService.ServiceClient



Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns False at the first failed check, failed write, failed transfer or exception. A
    ''' section whose checkbox is clear is skipped entirely. Nothing is written to disk until every
    ''' ticked section has been walked, so an early False leaves no file from this call.
    ''' </summary>
    Private Function createchangedtfile(ByVal pFileID As String) As Boolean
        Try
            ' The builder is a form field and is replaced on every call, so a run that ended early
            ' cannot leak partial content into the next file.
            strchangestFile = New System.Text.StringBuilder
            ' Full path of the CSV, assembled only after all sections have been compared.
            Dim lcFilePath As String

            'Client Details-----------------------------------------------------

            If chkClientDetails.Checked Then
                ' Each section declares its own blnChngeStatus, so a result never carries from one
                ' section into the next.
                Dim blnChngeStatus As Boolean
                ' Row 0 is read without a count check, so an empty table throws
                ' IndexOutOfRangeException and the Catch turns it into False. A null column reads
                ' as "" through ToString, so it compares as empty.
                blnChngeStatus = changedetails("Client Details", "First Name", lousrClientDetails.ctxtFirstName.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CFHFIRSTNAME").ToString().Trim(), 26, True)
                ' Every call that passes True as its last argument is followed by a test like this
                ' one. A False result aborts before any later field or section is compared.
                If blnChngeStatus = False Then Return False

                ' This result is overwritten by the Last Name call before any test, so Middle Name
                ' cannot stop the run.
                blnChngeStatus = changedetails("Client Details", "Middle Name", lousrClientDetails.ctxtMiddleName.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CFHMIDDILENAME").ToString().Trim(), 26, False)
                blnChngeStatus = changedetails("Client Details", "Last Name", lousrClientDetails.ctxtLastName.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CFHLASTNAME").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                ' EditValue.ToString is called with no Nothing guard, so an unselected lookup
                ' raises NullReferenceException. The Catch then reports it and the function
                ' returns False.
                blnChngeStatus = changedetails("Client Details", "Prefix", lousrClientDetails.lePrefix.EditValue.ToString.Trim, moaddressconDataTable.Rows(0)("CPREFIX").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Gender", lousrClientDetails.leGender.EditValue.ToString.Trim, moaddressconDataTable.Rows(0)("CGENDERCODE").ToString().Trim(), 26, False)
                blnChngeStatus = changedetails("Client Details", "Mothers Maiden Name", lousrClientDetails.ctxtMothersMaidenName.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CMOTHERSMAIDENNAME").ToString().Trim(), 26, False)
                ' The new PAN value is read from the editor's Properties.AccessibleDescription
                ' rather than its Text. Unlike its neighbours, it is passed without Trim.
                blnChngeStatus = changedetails("Client Details", "Pan Number", lousrClientDetails.ctxtPanNumber.Properties.AccessibleDescription, moaddressconDataTable.Rows(0)("CPANNUMBER").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Date Of Birth", lousrClientDetails.ddateofbirth.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("DDATEOFBIRTH").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                ' From here to the end of Client Details, every call is tested whether it passes
                ' True or False. A False from an optional field such as Marital Status also stops
                ' the run.
                blnChngeStatus = changedetails("Client Details", "Marital Status", lousrClientDetails.leMaritalStatus.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CMARITALSTATUSDESC").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Nationality Code", lousrClientDetails.leNationality.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CNATIONALITYCODEDESC").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Nationality Others", lousrClientDetails.ctxtNationalityOther.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CNATIONALITYOTHERS").ToString().Trim(), 26, False)

                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Occupation", lousrClientDetails.leOccupation.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("COCCUPATIONDESC").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Occupation Others", lousrClientDetails.ctxtOccupationOther.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("COCCUPATIONOTHERS").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                ' Like Prefix, these two lookups and the KAF and KRA Status lookups below call
                ' EditValue.ToString. Each needs a selected value for the run to reach the next
                ' field.
                blnChngeStatus = changedetails("Client Details", "Father/Spouse Prefix", lousrClientDetails.lefatherprefix.EditValue.ToString.Trim, moaddressconDataTable.Rows(0)("CFATHERORSPOUSEPREFIX").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Father/Spouse Flag", lousrClientDetails.lefatherspouse.EditValue.ToString.Trim, moaddressconDataTable.Rows(0)("CFATHERSPOUSEFLAG").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Father Husband Name", lousrClientDetails.ctxtFatherHusbandname.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CFATHERHUSBANDNAME").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "Name As Per PAN", lousrClientDetails.ctxtNameasperpan.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CNAMEASPERPAN").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "KAF Flag", lousrClientDetails.lestockkaf.EditValue.ToString.Trim, moaddressconDataTable.Rows(0)("CKAFFLAG").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "KRA Status", lousrClientDetails.lestockkrastatus.EditValue.ToString.Trim, moaddressconDataTable.Rows(0)("CSTOCKKRASTATUS").ToString().Trim(), 26, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Details", "KRA Date", lousrClientDetails.ddpstockkradate.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CSTOCKKRADATE").ToString().Trim(), 26, False)
                If blnChngeStatus = False Then Return False

            End If


            ''*************************************************   ADDRESS DETAILS 
            If chkAddressDetails.Checked Then
                Dim blnChngeStatus As Boolean

                ' Correspondence fields come before permanent ones, so a False on a tested
                ' correspondence field stops before the permanent block is compared.
                blnChngeStatus = changedetails("Address Details", "Corr Address 1", lousraddressDetails.ctxtCorrAddress1.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSADDRESS1").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Corr Address 2", lousraddressDetails.ctxtCorrAddress2.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSADDRESS2").ToString().Trim(), 3, False)
                blnChngeStatus = changedetails("Address Details", "Corr Address 3", lousraddressDetails.ctxtCorrAddress3.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSADDRESS3").ToString().Trim(), 3, False)
                blnChngeStatus = changedetails("Address Details", "Corr Country", lousraddressDetails.ctxtCorrCountry.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSCOUNTRY").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Corr State", lousraddressDetails.lecorrstate.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSSTATE").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Corr City", lousraddressDetails.ctxtCorrCity.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSCITY").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Corr Pin", lousraddressDetails.ctxtCorrPincode.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CCORROSPIN").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Perm Address 1", lousraddressDetails.ctxtPerAddress1.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMADDRESS1").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Perm Address 2", lousraddressDetails.ctxtPerAddress2.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMADDRESS2").ToString().Trim(), 3, False)
                blnChngeStatus = changedetails("Address Details", "Perm Address 3", lousraddressDetails.ctxtPerAddress3.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMADDRESS3").ToString().Trim(), 3, False)
                blnChngeStatus = changedetails("Address Details", "Perm Country", lousraddressDetails.ctxtPerCountry.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMCOUNTRY").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Perm State", lousraddressDetails.lepermstate.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMSTATE").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Perm City", lousraddressDetails.ctxtPerCity.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMCITY").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Address Details", "Perm Pin", lousraddressDetails.ctxtPerPincode.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CPERMPIN").ToString().Trim(), 3, True)
                If blnChngeStatus = False Then Return False
                ' The GST Number and Service State results are discarded, so these two fields can
                ' never stop the run.
                blnChngeStatus = changedetails("Address Details", "GST Number", lousraddressDetails.ctxtGstNumber.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CGSTNO").ToString().Trim(), 3, False)
                blnChngeStatus = changedetails("Address Details", "Service State", lousraddressDetails.leServiceState.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CSERVICESTATE").ToString().Trim(), 3, False)
            End If

            ''Contact Details
            ''****************************************

            If chkContactDetails.Checked Then
                ' Contact Details can stop the run only through the Mobile Number and Email Id
                ' tests. The other eight results are discarded.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Contact Details", "Fax Number", loUsrcontactDetails.ctxtFaxNo.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CFAXNUMBER").ToString().Trim(), 4, False)
                blnChngeStatus = changedetails("Contact Details", "ISD Code", loUsrcontactDetails.ctxtStdCode.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CISDCODE").ToString().Trim(), 4, False)
                blnChngeStatus = changedetails("Contact Details", "Office Number", loUsrcontactDetails.ctxtOfficeNo.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("COFFICENUMBER").ToString().Trim(), 4, False)
                blnChngeStatus = changedetails("Contact Details", "Res Number", loUsrcontactDetails.ctxtRegNo.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CRESNUMBER").ToString().Trim(), 4, False)
                ' As with PAN, the mobile and email values come from
                ' Properties.AccessibleDescription rather than the editor Text.
                blnChngeStatus = changedetails("Contact Details", "Mobile Number", loUsrcontactDetails.ctxtMobile.Properties.AccessibleDescription.ToString().Trim(), moaddressconDataTable.Rows(0)("CMOBILENUMBER").ToString().Trim(), 4, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Contact Details", "Email Id", loUsrcontactDetails.ctxtEmailId.Properties.AccessibleDescription.ToString().Trim(), moaddressconDataTable.Rows(0)("CEMAILADDRESS").ToString().Trim(), 4, True)
                If blnChngeStatus = False Then Return False
                ' A stored relation of "99" is passed as an empty string, so stored "99" against
                ' an empty lookup compares "" with "". IIf evaluates both branches and returns
                ' Object, which is converted to String for the call.
                blnChngeStatus = changedetails("Contact Details", "Mobile Relation", loUsrcontactDetails.leMobileRelation.Text.ToString().Trim(), IIf(moaddressconDataTable.Rows(0)("CMOBILERELATION").ToString().Trim() = "99", "", moaddressconDataTable.Rows(0)("CMOBILERELATION").ToString().Trim()), 4, False)
                blnChngeStatus = changedetails("Contact Details", "Email Relation", loUsrcontactDetails.leEmailRelation.Text.ToString().Trim(), IIf(moaddressconDataTable.Rows(0)("CEMAILRELATION").ToString().Trim() = "99", "", moaddressconDataTable.Rows(0)("CEMAILRELATION").ToString().Trim()), 4, False)

                blnChngeStatus = changedetails("Contact Details", "Type Of Services", loUsrcontactDetails.leTypeOfServices.Text.ToString().Trim(), moaddressconDataTable.Rows(0)("CUCCSERVICEREQUIRED").ToString().Trim(), 4, False)
                ' Both sides of a checkbox field are mapped to the same words. A ticked box and a
                ' stored "1" give "Checked" against "Checked". Any other stored value, including a
                ' null column read as "", counts as "Unchecked". Is Minor in Nominee Details
                ' follows the same mapping.
                blnChngeStatus = changedetails("Contact Details", "E-Confirmation", IIf(loUsrcontactDetails.chkEconfirmation.Checked, "Checked", "Unchecked"), IIf(moaddressconDataTable.Rows(0)("NECONFIRMATION").ToString().Trim() = "1", "Checked", "Unchecked"), 4, False)
            End If

            ''*************************************************
            ''Nominee Details
            ''****************************************************


            If chkNomineeDetails.Checked Then
                ' Every Nominee field passes False and none is tested, so this section cannot make
                ' the function return False through a changedetails result. It still reads row 0
                ' of monomineedetailsdatatable with no row-count guard.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Nominee Details", "Nominee Name", lousrNomineeDetails.ctxtNomName.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNOMINEENAME").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Relationship", lousrNomineeDetails.ctxtNomRelation.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMRELATIONSHIP").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Pan", lousrNomineeDetails.ctxtNomPan.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMPANNUMBER").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Address 1", lousrNomineeDetails.ctxtNomAdd1.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMADDRESS1").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Address 2", lousrNomineeDetails.ctxtNomAdd2.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMADDRESS2").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Address 3", lousrNomineeDetails.ctxtNomAdd3.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMADDRESS3").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee City", lousrNomineeDetails.ctxtNomCity.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMCITY").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee State", lousrNomineeDetails.lenomstate.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMSTATE").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Country", lousrNomineeDetails.ctxtNomCountry.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMCOUNTRY").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Pin", lousrNomineeDetails.ntxtNomPinCode.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("NNMPINCODE").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Fax", lousrNomineeDetails.cTxtNomineeFax.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMFAXNUMBER").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Resi No.", lousrNomineeDetails.ntxtNomResNo.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMTELEPHONE1").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee Mobile", lousrNomineeDetails.ntxtNomMobNo.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CNMMOBILE").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Is Minor", IIf(lousrNomineeDetails.chkIsMinor.Checked, "Checked", "Unchecked"), IIf(monomineedetailsdatatable.Rows(0)("NMINORFLAG").ToString().Trim() = "1", "Checked", "Unchecked"), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Nominee DOB", lousrNomineeDetails.ddpNomDOB.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("DNMDATEOFBIRTH").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Name", lousrNomineeDetails.ctxtGuarName.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGUARDIANNAME").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Pan", lousrNomineeDetails.ctxtGuarPan.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURPANNUMBER").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Address 1", lousrNomineeDetails.ctxtGuarAdd1.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURADDRESS1").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Address 2", lousrNomineeDetails.ctxtGuarAdd2.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURADDRESS2").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Address 3", lousrNomineeDetails.ctxtGuarAdd3.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURADDRESS3").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian City", lousrNomineeDetails.ctxtGuarCity.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURCITY").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian State", lousrNomineeDetails.legurnomstate.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURSTATE").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Country", lousrNomineeDetails.ctxtGuarCountry.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURCOUNTRY").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Pin", lousrNomineeDetails.ntxtGuarPinCode.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("NGURPINCODE").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Resi No.", lousrNomineeDetails.ntxtGuarResNo.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURTELEPHONE1").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Fax", lousrNomineeDetails.ntxtGuarFaxNo.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURFAXNUMBER").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian Mobile", lousrNomineeDetails.ntxtGuarMobNo.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("CGURMOBILE").ToString().Trim(), 12, False)
                blnChngeStatus = changedetails("Nominee Details", "Guardian DOB", lousrNomineeDetails.ddpGuarDOB.Text.ToString().Trim(), monomineedetailsdatatable.Rows(0)("DGURDATEOFBIRTH").ToString().Trim(), 12, False)
            End If

            ''Proxy Details
            ''****************************************************


            If chkProxyDetails.Checked Then
                ' All Proxy fields pass False and none is tested.
                Dim blnChngeStatus As Boolean

                ' This is the only section that checks the row count before reading Rows(0). With
                ' no proxy row, no proxy field is compared and boolProxyDetails is raised instead.
                If moproxydetailsdatatable.Rows.Count > 0 Then
                    blnChngeStatus = changedetails("Proxy Details", "Reference No", lousrproxyDetails.ctxtproxyrefno.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYREFNO").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Name", lousrproxyDetails.ctxtproxyname.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYNAME").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Relation", lousrproxyDetails.leProxyRelation.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYRELATION").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy Address 1", lousrproxyDetails.ctxtproxyaddress1.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYADDRESS1").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy Address 2", lousrproxyDetails.ctxtproxyaddress2.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYADDRESS2").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy Address 3", lousrproxyDetails.ctxtproxyaddress3.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYADDRESS3").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy City", lousrproxyDetails.ctxtproxycity.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYCITY").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy State", lousrproxyDetails.leproxystate.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYSTATE").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy Country", lousrproxyDetails.ctxtproxycountry.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYCOUNTRY").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Proxy Pin", lousrproxyDetails.ctxtproxypin.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYPINCODE").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Contact No.", lousrproxyDetails.ctxtproxycontact.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYCONTACT").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Pan Number", lousrproxyDetails.ctxtproxypan.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYPAN").ToString().Trim(), 25, False)
                    blnChngeStatus = changedetails("Proxy Details", "Gender", lousrproxyDetails.leproxygender.Text.ToString().Trim(), moproxydetailsdatatable.Rows(0)("CPROXYGENDER").ToString().Trim(), 25, False)
                    ' The DOB text is passed without Trim, unlike the other proxy fields.
                    blnChngeStatus = changedetails("Proxy Details", "DOB", lousrproxyDetails.ddpproxydob.Text, moproxydetailsdatatable.Rows(0)("CPROXYDOB").ToString().Trim(), 25, False)

                Else
                    ' This method only ever sets the flag to True and never sets it back to False,
                    ' so it stays raised for later calls.
                    boolProxyDetails = True
                End If
            End If

            ''*************************************************
            'Autho details


            If chkauthorequest.Checked Then
                ' Every authorization field passes True and is tested against row 0 of
                ' moOtherdetailsdatatable. Every section from here to the end, except UserDefined,
                ' compares against that same table.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Autho Details", "Authorization Type", lousrOtherDetails.leldauthotype.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CAUTHORIZATIONTYPE").ToString().Trim(), 21, True)
                If blnChngeStatus = False Then Return False
                ' EditValue.ToString throws when the date editor holds Nothing, ending the run
                ' through the Catch. When it holds a value, the text produced depends on that
                ' value's type and, for a date, on the current culture.
                blnChngeStatus = changedetails("Autho Details", "Authorization Date", lousrOtherDetails.ddpAuthoDate.EditValue.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("DAUTHORIZATIONDATE").ToString().Trim(), 21, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Autho Details", "Pay Category", lousrOtherDetails.leldclientpaycategory.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CCLIENTPAYCATEGORY").ToString().Trim(), 21, True)
                If blnChngeStatus = False Then Return False
            End If

            ''Client Status Details
            If chkclstatus.Checked Then
                ' Client Status must pass its test; the remark's result is discarded.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Client Status Details", "Client Status", lousrOtherDetails.leldclientstatus.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CCLIENTSTATUS").ToString().Trim(), 7, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Client Status Details", "Client Status Remark", lousrOtherDetails.ctxtclientstatusremark.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CCLOSUREREMARK").ToString().Trim(), 7, False)
            End If

            ''ODIN Diet Details
            If chkOnlineDiet.Checked Then
                ' The four online-trading flags are stored as "1" when enabled. Each side becomes
                ' "YES" or "NO" before the call, so any stored value other than "1", including "",
                ' reads as "NO". None of the four results is tested.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("ODIN Diet Details", "Browse Based Trading", IIf(lousrOtherDetails.chkBrowseBased.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("NIBTWEBPORTAL").ToString().Trim() = "1", "YES", "NO"), 16, False)
                blnChngeStatus = changedetails("ODIN Diet Details", "Exe Based Trading", IIf(lousrOtherDetails.chkExeBased.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("NIBTDIET").ToString().Trim() = "1", "YES", "NO"), 16, False)
                blnChngeStatus = changedetails("ODIN Diet Details", "Mobile Trading", IIf(lousrOtherDetails.chkMobile.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("NIBTMOBILE").ToString().Trim() = "1", "YES", "NO"), 16, False)
                blnChngeStatus = changedetails("ODIN Diet Details", "Tablet Trading", IIf(lousrOtherDetails.chkTablet.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("NIBTABLET").ToString().Trim() = "1", "YES", "NO"), 16, False)
            End If
            'Mobile Trading

            If chkMobileTrading.Checked Then
                Dim blnChngeStatus As Boolean
                ' Like Margin Trading, Promotional SMS and SEBI 10000 retain below, this flag is
                ' stored as "Y". Under Option Compare Text a stored "y" also maps to "YES". Each
                ' of these single-field sections uses its own section number and never stops the
                ' run.
                blnChngeStatus = changedetails("Mobile Trading", "Mobile Trading", IIf(lousrOtherDetails.chkMobiletrading.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("CMOBILETRADINGFLAG").ToString().Trim() = "Y", "YES", "NO"), 30, False)
            End If
            'Margin Trading
            If chkMarginTrading.Checked Then
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Margin Trading", "Margin Trading", IIf(lousrOtherDetails.chkMargintrading.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("CMARGINTRADINGFLAG").ToString().Trim() = "Y", "YES", "NO"), 27, False)
            End If
            '' Promotional SMS
            If chkpromotional.Checked Then
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Promotional SMS", "Promotional SMS", IIf(lousrOtherDetails.chkPromotionalsms.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("CPROMOTIONALSMSFLAG").ToString().Trim() = "Y", "YES", "NO"), 29, False)
            End If
            'SEBI 10000 retain 
            If chkSebiretain.Checked Then
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("SEBI 10000 retain", "SEBI 10000 retain", IIf(lousrOtherDetails.chkSEBI10000retain.Checked, "YES", "NO"), IIf(moOtherdetailsdatatable.Rows(0)("CSEBI10000RETAIN").ToString().Trim() = "Y", "YES", "NO"), 28, False)
            End If
            'Scheme Code
            If chkSchemecode.Checked Then
                ' Scheme Code can refuse the change with a message before any comparison is made
                ' for this section.
                Dim blnChngeStatus As Boolean
                ' This must stay ahead of the three If tests below, which read boolchkbouncemod,
                ' boolchkunclearmod, boolchkrefundablemod and lcreversalbrokflagmod right after it
                ' returns.
                check_Cheque_status()
                ' Refusal needs both a raised cheque flag and a reversal flag equal to "N",
                ' compared case-insensitively. With lcreversalbrokflagmod "Y", a bounced cheque
                ' does not block the change. Returning here writes no file, even though earlier
                ' sections were already compared.
                If boolchkbouncemod = True And lcreversalbrokflagmod = "N" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please update brokerage file through bulk brokerage modification because  privious Cheque status is Cheque Bounce", "Specific Details")
                    Return False
                End If
                ' This follows the same rule as the bounce test, for an unclear cheque. The
                ' refundable test below differs only in its flag and message.
                If boolchkunclearmod = True And lcreversalbrokflagmod = "N" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please update brokerage file through bulk brokerage modification because  privious Cheque status is Cheque Unclear", "Specific Details")
                    Return False
                End If
                If boolchkrefundablemod = True And lcreversalbrokflagmod = "N" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please update brokerage file through bulk brokerage modification because  privious Cheque status is Cheque Refundable", "Specific Details")
                    Return False
                End If
                ' When a reversal scheme code is held, it replaces the stored CSCHEMECODE as the
                ' old value. Trim makes an all-space code count as blank. For example,
                ' lcreversalschemecode "   " falls through to the table value, while "ABC" is used
                ' instead of it.
                If lcreversalschemecode.Trim = "" Then
                    blnChngeStatus = changedetails("Scheme Code", "Scheme Code", lousrOtherDetails.ctxtSchemeCode.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CSCHEMECODE").ToString().Trim(), 32, False)
                Else
                    ' The screen value is compared against the held reversal code, not against the
                    ' table.
                    blnChngeStatus = changedetails("Scheme Code", "Scheme Code", lousrOtherDetails.ctxtSchemeCode.Text.ToString().Trim(), lcreversalschemecode, 32, False)
                End If
            End If

            'AnnualIncome Details
            If chkAnnualIncome.Checked Then
                ' All three annual-income fields pass True, and each failure stops the run.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("AnnualIncome Details", "Annual Income", lousrOtherDetails.leAnnuaIncome.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CAICODE").ToString().Trim(), 22, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("AnnualIncome Details", "Networth Date", lousrOtherDetails.ddpNetworthDate.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("DNETWORTHDATE").ToString().Trim(), 22, True)

                If blnChngeStatus = False Then Return False
                ' NNETWORTH reaches changedetails as its ToString text, so a numeric column
                ' arrives formatted by the current culture.
                blnChngeStatus = changedetails("AnnualIncome Details", "Networth Amount", lousrOtherDetails.ctxtNetworthAmount.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("NNETWORTH").ToString().Trim(), 22, True)
                If blnChngeStatus = False Then Return False
            End If
            ''userdefined

            If chkUserDefined.Checked Then
                ' UserDefined compares thirty pairs against row 0 of mouserdefinedDataTable, and
                ' none is tested.
                Dim blnChngeStatus As Boolean

                ' The field label is read at run time from a caption in the user-defined panel, so
                ' that caption becomes the field name passed on. Identifiers 1 to 30 pair with
                ' CXUSERDEFINED1 to 30, though the label controls are not numbered in that order.
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl89.Text, lousruserdefined.ctxtldlabelidentifier1.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED1").ToString().Trim(), 36, False)

                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl168.Text, lousruserdefined.ctxtldlabelidentifier2.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED2").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl163.Text, lousruserdefined.ctxtldlabelidentifier3.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED3").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl91.Text, lousruserdefined.ctxtldlabelidentifier4.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED4").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl164.Text, lousruserdefined.ctxtldlabelidentifier5.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED5").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl92.Text, lousruserdefined.ctxtldlabelidentifier6.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED6").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl165.Text, lousruserdefined.ctxtldlabelidentifier7.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED7").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl144.Text, lousruserdefined.ctxtldlabelidentifier8.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED8").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl90.Text, lousruserdefined.ctxtldlabelidentifier9.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED9").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl145.Text, lousruserdefined.ctxtldlabelidentifier10.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED10").ToString().Trim(), 36, False)

                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl166.Text, lousruserdefined.ctxtldlabelidentifier11.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED11").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl146.Text, lousruserdefined.ctxtldlabelidentifier12.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED12").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl167.Text, lousruserdefined.ctxtldlabelidentifier13.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED13").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl147.Text, lousruserdefined.ctxtldlabelidentifier14.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED14").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl93.Text, lousruserdefined.ctxtldlabelidentifier15.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED15").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl148.Text, lousruserdefined.ctxtldlabelidentifier16.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED16").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl94.Text, lousruserdefined.ctxtldlabelidentifier17.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED17").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl149.Text, lousruserdefined.ctxtldlabelidentifier18.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED18").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl95.Text, lousruserdefined.ctxtldlabelidentifier19.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED19").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl150.Text, lousruserdefined.ctxtldlabelidentifier20.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED20").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl96.Text, lousruserdefined.ctxtldlabelidentifier21.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED21").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl151.Text, lousruserdefined.ctxtldlabelidentifier22.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED22").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl97.Text, lousruserdefined.ctxtldlabelidentifier23.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED23").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl152.Text, lousruserdefined.ctxtldlabelidentifier24.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED24").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl143.Text, lousruserdefined.ctxtldlabelidentifier25.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED25").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl153.Text, lousruserdefined.ctxtldlabelidentifier26.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED26").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl142.Text, lousruserdefined.ctxtldlabelidentifier27.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED27").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl154.Text, lousruserdefined.ctxtldlabelidentifier28.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED28").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl155.Text, lousruserdefined.ctxtldlabelidentifier29.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED29").ToString().Trim(), 36, False)
                blnChngeStatus = changedetails("UserDefined Details", lousruserdefined.LabelControl156.Text, lousruserdefined.ctxtldlabelidentifier30.Text.ToString().Trim(), mouserdefinedDataTable.Rows(0)("CXUSERDEFINED30").ToString().Trim(), 36, False)
            End If

            'adhar update

            If chkAdharUpdate.Checked Then
                Dim blnChngeStatus As Boolean
                ' As with PAN and mobile, the Aadhar value comes from AccessibleDescription, and a
                ' False result stops the run.
                blnChngeStatus = changedetails("Aadhar Update", "Aadhar Id", lousrOtherDetails2.ctxtldadarnumber.Properties.AccessibleDescription.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("NADHARUIDNUMBER").ToString().Trim(), 35, True)
                If blnChngeStatus = False Then Return False
            End If
            'Category Change

            If chkCategoryChange.Checked Then
                ' UCC Client Category is tested; NRI Category is not. This section passes 36, the
                ' same section number UserDefined Details uses.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Category Change", "UCC Client Category", lousrOtherDetails2.lelduccclientcategory.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CUCCCLIENTCATEGORY").ToString().Trim(), 36, True)
                If blnChngeStatus = False Then Return False
                blnChngeStatus = changedetails("Category Change", "NRI Category", lousrOtherDetails2.leStockNriCategory.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CNRICATEGORY").ToString().Trim(), 36, False)

            End If


            'Internet Trading
            If chkInternetTrading.Checked Then
                ' Both Internet Trading results are discarded.
                Dim blnChngeStatus As Boolean
                blnChngeStatus = changedetails("Internet Trading", "Internet Trading Client", lousrOtherDetails2.ctxtldinternettradingclient.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CINTERNETTRADINGCLIENT").ToString().Trim(), 38, False)
                blnChngeStatus = changedetails("Internet Trading", "CTCL Software Provider", lousrOtherDetails2.leldinternetsoftwareprovider.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("NINTERNETSOFTWAREPROVIDER").ToString().Trim(), 38, False)
            End If

            'Location Change


            If chkLocationChange.Checked Then
                Dim blnChngeStatus As Boolean
                ' The branch code text box is compared with CCOMMONBRANCHCODE, and this field must
                ' pass.
                blnChngeStatus = changedetails("Location Change", "Location", lousrOtherDetails2.txtBranchcode.Text.ToString().Trim(), moOtherdetailsdatatable.Rows(0)("CCOMMONBRANCHCODE").ToString().Trim(), 39, True)
                If blnChngeStatus = False Then Return False

            End If

            ''Kra Coparcener
            ''****************************************************


            If chkkraCoparcener.Checked Then

            End If


            'segmentdetails


            If chkSegmentdetails.Checked Then

            End If


            'bank details


            If chkbankdetails.Checked Then

            End If


            'dp details
            If chkDpDetails.Checked Then


            End If
            ' The separator is appended once after all sections, whatever was ticked. A run with
            ' no ticked section still writes a file holding just this line.
            strchangestFile.AppendLine(FileSeparator)
            ' String.Format inserts pFileID as given, so "105" gives "ChangesDetails105.csv". The
            ' name is kept in the form field mcchangedtFileName and stays set after return,
            ' including when the transfer fails.
            mcchangedtFileName = String.Format("ChangesDetails{0}", pFileID) + ".csv"
            ' The path is built by plain concatenation, so a folder of "D:\Out" yields
            ' "D:\Out\ChangesDetails105.csv".
            lcFilePath = gcLocalOutPutFolder + "\" + mcchangedtFileName
            ' A failed write returns False at once, and the transfer is not attempted.
            If Not WriteDataToFile(lcFilePath, strchangestFile.ToString()) Then
                Return False
            End If
            ' Ftptransfer receives the folder and the bare file name separately, the same two
            ' parts just combined into lcFilePath.
            If Not Ftptransfer(gcLocalOutPutFolder, mcchangedtFileName) Then
                ' The loading indicator is switched off before the message box, so it is not left
                ' showing while the error is read.
                WaitForm.Instance("Loading...", Nothing) = False
                ' The message box is owned by this form and has only an OK button. After it
                ' closes, the method returns False.
                ZensatroShowMessage("Unable to transfer Changes File.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Me)
                Return False
            End If
        Catch ex As Exception
            ' Any exception from any step is handed to CatchOperations with this form, and the
            ' method returns False. Causes include an empty table row, a Nothing EditValue, a
            ' changedetails call that throws, the write and the transfer.
            CatchOperations(ex, Me)
            Return False
        End Try
        ' This line is reached only after every tested check passed and the file was both written
        ' and transferred.
        Return True
    End Function

End Class
